using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;
using Rentevia.Code.Language;

namespace Rentevia.Code.Language
{
	[Register("rentevia/code/language/Formatter", "", "Rentevia.Code.Language.IFormatterInvoker")]
	public partial interface IFormatter : global::Android.Runtime.IJavaObject, global::System.IDisposable, global::Java.Interop.IJavaPeerable
	{
		/// <summary>
		/// The handler string names the invoker type and the LuaEditor assembly. Renaming either
		/// breaks dispatch from Java to managed code.
		/// </summary>
		[Register("createAutoIndent", "(Ljava/lang/CharSequence;)I", "GetCreateAutoIndent_Ljava_lang_CharSequence_Handler:Rentevia.Code.Language.IFormatterInvoker, LuaEditor")]
		int CreateAutoIndent(Java.Lang.ICharSequence p0);

		/// <summary>
		/// The Register attribute, not the C# name, binds this to the Java method format. Keep the
		/// descriptor in step with the Java interface.
		/// </summary>
		[Register("format", "(Ljava/lang/CharSequence;I)Ljava/lang/CharSequence;", "GetFormat_Ljava_lang_CharSequence_IHandler:Rentevia.Code.Language.IFormatterInvoker, LuaEditor")]
		Java.Lang.ICharSequence FormatFormatted(Java.Lang.ICharSequence p0, int p1);
	}
}
