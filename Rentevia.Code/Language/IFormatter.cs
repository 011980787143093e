/*
 * Declares the managed form of the Java Formatter interface and provides the means to call it from
 * both directions. The Register attributes on the two interface methods name handler methods in
 * IFormatterInvoker. Through those handlers, Java calls on a managed implementation reach its
 * CreateAutoIndent and FormatFormatted. IFormatterInvoker wraps a Java object that implements the
 * interface but has no managed peer of its own. It checks the object's class, keeps a global
 * reference to it, and calls each method by a method ID that it looks up once.
 * IFormatterExtensions adds string overloads that wrap text in a temporary Java string.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language
{
	/// <summary>
	/// Implementers on the managed side receive Java calls through the handler methods named below.
	/// </summary>
	[global::Android.Runtime.Register ("rentevia/code/language/Formatter", DoNotGenerateAcw=true)]
	public interface IFormatter : IJavaObject {
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/interface[@name='Formatter']/method[@name='createAutoIndent' and count(parameter)=1 and parameter[1][@type='java.lang.CharSequence']]"
		[Register ("createAutoIndent", "(Ljava/lang/CharSequence;)I", "GetCreateAutoIndent_Ljava_lang_CharSequence_Handler:Rentevia.Code.Language.IFormatterInvoker, LuaEditor")]
		int CreateAutoIndent (Java.Lang.ICharSequence? text);

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/interface[@name='Formatter']/method[@name='format' and count(parameter)=2 and parameter[1][@type='java.lang.CharSequence'] and parameter[2][@type='int']]"
		[Register ("format", "(Ljava/lang/CharSequence;I)Ljava/lang/CharSequence;", "GetFormat_Ljava_lang_CharSequence_IHandler:Rentevia.Code.Language.IFormatterInvoker, LuaEditor")]
		Java.Lang.ICharSequence? FormatFormatted (Java.Lang.ICharSequence? text, int width);

	}

	// Metadata.xml XPath interface reference: path="/api/package[@name='rentevia.code.language']/interface[@name='Formatter']"
	[global::Android.Runtime.Register ("rentevia/code/language/Formatter", DoNotGenerateAcw=true)]
	internal class IFormatterInvoker : global::Java.Lang.Object, global::Rentevia.Code.Language.IFormatter {

		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/language/Formatter", typeof (IFormatterInvoker));

		static IntPtr java_class_ref {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[DebuggerBrowsable (DebuggerBrowsableState.Never)]
		[EditorBrowsable (EditorBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[DebuggerBrowsable (DebuggerBrowsableState.Never)]
		[EditorBrowsable (EditorBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			get { return class_ref; }
		}

		[DebuggerBrowsable (DebuggerBrowsableState.Never)]
		[EditorBrowsable (EditorBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Global reference to the wrapped object's actual class rather than the interface, so
		/// method IDs resolve to its implementation. The invoker owns it and frees it in Dispose.
		/// </summary>
		IntPtr class_ref;

		public static global::Rentevia.Code.Language.IFormatter? GetObject (IntPtr handle, JniHandleOwnership transfer)
		{
			// Returns the managed peer registered for the handle, applying transfer to the
			// reference.
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.IFormatter> (handle, transfer);
		}

		static IntPtr Validate (IntPtr handle)
		{
			// Runs before the base constructor, so an object that does not implement the interface
			// throws InvalidCastException, naming its real class, before any wrapper holds the
			// handle.
			if (!JNIEnv.IsInstanceOf (handle, java_class_ref))
				throw new InvalidCastException (string.Format ("Unable to convert instance of type '{0}' to type '{1}'.",
						JNIEnv.GetClassNameFromInstance (handle), "rentevia.code.language.Formatter"));
			return handle;
		}

		protected override void Dispose (bool disposing)
		{
			// The field is zeroed after deletion, so a second Dispose does not delete the same
			// global reference again.
			if (this.class_ref != IntPtr.Zero)
				JNIEnv.DeleteGlobalRef (this.class_ref);
			this.class_ref = IntPtr.Zero;
			base.Dispose (disposing);
		}

		public IFormatterInvoker (IntPtr handle, JniHandleOwnership transfer) : base (Validate (handle), transfer)
		{
			try {
				// GetObjectClass gives a local reference that is valid only for the current JNI
				// frame, so it is promoted to a global one, and the local one is dropped at once.
				IntPtr local_ref = JNIEnv.GetObjectClass (Handle);
				this.class_ref = JNIEnv.NewGlobalRef (local_ref);
				JNIEnv.DeleteLocalRef (local_ref);
			} finally {
			}
		}


		static Delegate? cb_createAutoIndent_Ljava_lang_CharSequence_;
#pragma warning disable 0169
		static Delegate GetCreateAutoIndent_Ljava_lang_CharSequence_Handler ()
		{
			if (cb_createAutoIndent_Ljava_lang_CharSequence_ == null)
				cb_createAutoIndent_Ljava_lang_CharSequence_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_I) n_CreateAutoIndent_Ljava_lang_CharSequence_);
			return cb_createAutoIndent_Ljava_lang_CharSequence_;
		}

		static int n_CreateAutoIndent_Ljava_lang_CharSequence_ (IntPtr jnienv, IntPtr native__this, IntPtr native_text)
		{
			// The argument is looked up without taking ownership, because the JNI caller still
			// owns that reference.
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.IFormatter> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			var text = global::Java.Lang.Object.GetObject<Java.Lang.ICharSequence> (native_text, JniHandleOwnership.DoNotTransfer);
			int __ret = __this.CreateAutoIndent (text);
			return __ret;
		}
#pragma warning restore 0169

		/// <summary>
		/// Cached per invoker on the first call; zero means not yet looked up.
		/// </summary>
		IntPtr id_createAutoIndent_Ljava_lang_CharSequence_;
		public unsafe int CreateAutoIndent (Java.Lang.ICharSequence? text)
		{
			if (id_createAutoIndent_Ljava_lang_CharSequence_ == IntPtr.Zero)
				id_createAutoIndent_Ljava_lang_CharSequence_ = JNIEnv.GetMethodID (class_ref, "createAutoIndent", "(Ljava/lang/CharSequence;)I");
			IntPtr native_text = CharSequence.ToLocalJniHandle (text);
			try {
				JValue* __args = stackalloc JValue [1];
				__args [0] = new JValue (native_text);
				// The Java int result is returned unchanged.
				var __ret = JNIEnv.CallIntMethod  (((global::Java.Lang.Object) this).Handle, id_createAutoIndent_Ljava_lang_CharSequence_, __args);
				return __ret;
			} finally {
				JNIEnv.DeleteLocalRef (native_text);
				GC.KeepAlive (text);
			}
		}

		static Delegate? cb_format_Ljava_lang_CharSequence_I;
#pragma warning disable 0169
		static Delegate GetFormat_Ljava_lang_CharSequence_IHandler ()
		{
			if (cb_format_Ljava_lang_CharSequence_I == null)
				cb_format_Ljava_lang_CharSequence_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLI_L) n_Format_Ljava_lang_CharSequence_I);
			return cb_format_Ljava_lang_CharSequence_I;
		}

		static IntPtr n_Format_Ljava_lang_CharSequence_I (IntPtr jnienv, IntPtr native__this, IntPtr native_text, int width)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.IFormatter> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			var text = global::Java.Lang.Object.GetObject<Java.Lang.ICharSequence> (native_text, JniHandleOwnership.DoNotTransfer);
			var __ret = __this.FormatFormatted (text, width);
			return CharSequence.ToLocalJniHandle (__ret);
		}
#pragma warning restore 0169

		IntPtr id_format_Ljava_lang_CharSequence_I;
		public unsafe Java.Lang.ICharSequence? FormatFormatted (Java.Lang.ICharSequence? text, int width)
		{
			// Looked up on class_ref the first time, then reused.
			if (id_format_Ljava_lang_CharSequence_I == IntPtr.Zero)
				id_format_Ljava_lang_CharSequence_I = JNIEnv.GetMethodID (class_ref, "format", "(Ljava/lang/CharSequence;I)Ljava/lang/CharSequence;");
			IntPtr native_text = CharSequence.ToLocalJniHandle (text);
			try {
				JValue* __args = stackalloc JValue [2];
				__args [0] = new JValue (native_text);
				__args [1] = new JValue (width);
				var __ret = JNIEnv.CallObjectMethod  (((global::Java.Lang.Object) this).Handle, id_format_Ljava_lang_CharSequence_I, __args);
				// The wrapper takes ownership of the returned local reference.
				return global::Java.Lang.Object.GetObject<Java.Lang.ICharSequence> (__ret, JniHandleOwnership.TransferLocalRef);
			} finally {
				// Runs whether or not the call throws, like the KeepAlive after it.
				JNIEnv.DeleteLocalRef (native_text);
				GC.KeepAlive (text);
			}
		}

	}
}

namespace Rentevia.Code.Language
{
	// Metadata.xml XPath extension type reference: path="/api/package[@name='rentevia.code.language']/interface[@name='Formatter']"
	public static class IFormatterExtensions
	{
		public static unsafe int CreateAutoIndent (this IFormatter self, string? p0)
		{
			// Works on any IFormatter, invoker or managed implementation alike; a null p0 is
			// passed as null.
			global::Java.Lang.String? jls_p0 = p0 == null ? null : new global::Java.Lang.String (p0);
			try {
				return self.CreateAutoIndent (jls_p0);
			} finally {
				// In finally, so the temporary Java string is disposed even when the call throws.
				jls_p0?.Dispose ();
			}
		}

		public static unsafe string? Format (this IFormatter self, string? p0, int p1)
		{
			global::Java.Lang.String? jls_p0 = p0 == null ? null : new global::Java.Lang.String (p0);
			try {
				// The text is read out with ToString before the finally block disposes the
				// argument; a null result gives null.
				return self.FormatFormatted (jls_p0, p1)?.ToString ();
			} finally {
				jls_p0?.Dispose ();
			}
		}

	}
}
