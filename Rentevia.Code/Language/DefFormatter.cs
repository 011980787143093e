/*
 * Binds a Java formatter class so managed code can read and set its static indent character, get
 * its shared instance, and call its two instance methods: one returns an int for given text, the
 * other returns text formatted to a given width. Every member resolves its Java field, method or
 * constructor by name plus JNI signature through the single static _members table. Calls go from
 * managed code to Java through CreateAutoIndent and FormatFormatted. The n_ methods carry calls
 * from Java back to those virtual methods, so a managed subclass's overrides run. The string
 * overloads wrap text in a temporary Java string around the same calls.
 */
using Java.Interop;
using Android.Runtime;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;

namespace Rentevia.Code.Language
{

/// <summary>
/// DoNotGenerateAcw keeps this type bound to the existing Java class rather than producing a
/// wrapper class for it.
/// </summary>
[global::Android.Runtime.Register ("rentevia/code/language/DefFormatter", DoNotGenerateAcw=true)]
public class DefFormatter : global::Java.Lang.Object, global::Rentevia.Code.Language.IFormatter {

	// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language']/class[@name='DefFormatter']/field[@name='indentChar']"
	[Register ("indentChar")]
	public static char IndentChar {
		get {
			// The key pairs the field name with its JNI type C, so every read fetches a Java char
			// from the static field and nothing is cached on the managed side.
			return _members.StaticFields.GetCharValue ("indentChar.C");
		}
		set {
			// Writes straight into the Java static field, so Java code and every later read see
			// the new value.
			_members.StaticFields.SetValue ("indentChar.C", value);
		}
	}

	/// <summary>
	/// Tied to the Java class name and this managed type; each field, method and constructor call
	/// below goes through it.
	/// </summary>
	static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/language/DefFormatter", typeof (DefFormatter));

	internal static IntPtr class_ref {
		get {
			return _members.JniPeerType.PeerReference.Handle;
		}
	}

	[DebuggerBrowsable (DebuggerBrowsableState.Never)]
	[EditorBrowsable (EditorBrowsableState.Never)]
	public override global::Java.Interop.JniPeerMembers JniPeerMembers {
		get { return _members; }
	}

	[DebuggerBrowsable (DebuggerBrowsableState.Never)]
	[EditorBrowsable (EditorBrowsableState.Never)]
	protected override IntPtr ThresholdClass {
		// Together with ThresholdType, this marks the class and type at which this binding sits,
		// which the base object uses when dispatching calls for managed subclasses.
		get { return _members.JniPeerType.PeerReference.Handle; }
	}

	[DebuggerBrowsable (DebuggerBrowsableState.Never)]
	[EditorBrowsable (EditorBrowsableState.Never)]
	protected override global::System.Type ThresholdType {
		get { return _members.ManagedPeerType; }
	}

	/// <summary>
	/// Wraps an existing Java object; transfer says whether this peer takes over the given
	/// reference.
	/// </summary>
	protected DefFormatter (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

	// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.language']/class[@name='DefFormatter']/constructor[@name='DefFormatter']"
	[Register (".ctor", "()V", "")]
	public unsafe DefFormatter () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
	{
		// A non-zero handle means a Java object is already bound to this peer, so a second one
		// must not be created.
		if (Handle != IntPtr.Zero)
			return;

		try {
			// The object is created for the runtime type, so a managed subclass gets its own Java
			// class. The handle is set before FinishCreateInstance runs the Java no-argument
			// constructor, so the peer is already bound while that constructor runs.
			var __r = _members.InstanceMethods.StartCreateInstance ("()V", GetType (), null);
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		} finally {
		}
	}

	// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/class[@name='DefFormatter']/method[@name='getInstance' and count(parameter)=0]"
	public static unsafe global::Rentevia.Code.Language.DefFormatter Instance {
		[Register ("getInstance", "()Lrentevia/code/language/DefFormatter;", "")]
		get {
			const string __id = "getInstance.()Lrentevia/code/language/DefFormatter;";
			// Calls the static getInstance on every access; GetObject takes ownership of the
			// returned local reference and yields the managed peer for that object.
			var __rm = _members.StaticMethods.InvokeObjectMethod (__id, null);
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.DefFormatter> (__rm.Handle, JniHandleOwnership.TransferLocalRef)!;
		}
	}

	/// <summary>
	/// Built on the first request by the handler named in the Register attribute of
	/// CreateAutoIndent, then reused for every later Java-to-managed call.
	/// </summary>
	static Delegate cb_createAutoIndent_Ljava_lang_CharSequence_;
#pragma warning disable 0169
	static Delegate GetCreateAutoIndent_Ljava_lang_CharSequence_Handler ()
	{
		if (cb_createAutoIndent_Ljava_lang_CharSequence_ == null)
			cb_createAutoIndent_Ljava_lang_CharSequence_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_I) n_CreateAutoIndent_Ljava_lang_CharSequence_);
		return cb_createAutoIndent_Ljava_lang_CharSequence_;
	}

	static int n_CreateAutoIndent_Ljava_lang_CharSequence_ (IntPtr jnienv, IntPtr native__this, IntPtr native_text)
	{
		// Resolves the receiver and argument without taking over their references, then calls the
		// virtual method so that an override runs.
		var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.DefFormatter> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
		var text = global::Java.Lang.Object.GetObject<Java.Lang.ICharSequence> (native_text, JniHandleOwnership.DoNotTransfer)!;
		int __ret = __this.CreateAutoIndent (text);
		return __ret;
	}
#pragma warning restore 0169

	// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/class[@name='DefFormatter']/method[@name='createAutoIndent' and count(parameter)=1 and parameter[1][@type='java.lang.CharSequence']]"
	[Register ("createAutoIndent", "(Ljava/lang/CharSequence;)I", "GetCreateAutoIndent_Ljava_lang_CharSequence_Handler")]
	public virtual unsafe int CreateAutoIndent (Java.Lang.ICharSequence? text)
	{
		const string __id = "createAutoIndent.(Ljava/lang/CharSequence;)I";
		// The local reference is deleted in finally even when the Java call throws.
		IntPtr native_text = CharSequence.ToLocalJniHandle (text);
		try {
			var __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (native_text);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		} finally {
			JNIEnv.DeleteLocalRef (native_text);
			// Keeps text reachable until Java has returned, so its wrapper cannot be finalized
			// mid-call.
			GC.KeepAlive (text);
		}
	}

	public unsafe int CreateAutoIndent (string? text)
	{
		// A null string is passed on as null; otherwise a temporary Java string is made and then
		// disposed once the int is back.
		global::Java.Lang.String? jls_text = text == null ? null : new global::Java.Lang.String (text);
		int __result = CreateAutoIndent (jls_text);
		if (jls_text != null)
			jls_text.Dispose ();
		return __result;
	}

	static Delegate cb_format_Ljava_lang_CharSequence_I;
#pragma warning disable 0169
	static Delegate GetFormat_Ljava_lang_CharSequence_IHandler ()
	{
		if (cb_format_Ljava_lang_CharSequence_I == null)
			cb_format_Ljava_lang_CharSequence_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLI_L) n_Format_Ljava_lang_CharSequence_I);
		return cb_format_Ljava_lang_CharSequence_I;
	}

	static IntPtr n_Format_Ljava_lang_CharSequence_I (IntPtr jnienv, IntPtr native__this, IntPtr native_text, int width)
	{
		var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.DefFormatter> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
		var text = global::Java.Lang.Object.GetObject<Java.Lang.ICharSequence> (native_text, JniHandleOwnership.DoNotTransfer)!;
		var __ret = __this.FormatFormatted (text, width);
		// The result goes back to Java as a new local reference.
		return CharSequence.ToLocalJniHandle (__ret);
	}
#pragma warning restore 0169

	// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/class[@name='DefFormatter']/method[@name='format' and count(parameter)=2 and parameter[1][@type='java.lang.CharSequence'] and parameter[2][@type='int']]"
	[Register ("format", "(Ljava/lang/CharSequence;I)Ljava/lang/CharSequence;", "GetFormat_Ljava_lang_CharSequence_IHandler")]
	public virtual unsafe Java.Lang.ICharSequence? FormatFormatted (Java.Lang.ICharSequence? text, int width)
	{
		const string __id = "format.(Ljava/lang/CharSequence;I)Ljava/lang/CharSequence;";
		IntPtr native_text = CharSequence.ToLocalJniHandle (text);
		try {
			var __args = stackalloc JniArgumentValue [2];
			__args [0] = new JniArgumentValue (native_text);
			__args [1] = new JniArgumentValue (width);
			var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
			return global::Java.Lang.Object.GetObject<Java.Lang.ICharSequence> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
		} finally {
			JNIEnv.DeleteLocalRef (native_text);
			GC.KeepAlive (text);
		}
	}

	public unsafe string? Format (string? text, int width)
	{
		global::Java.Lang.String? jls_text = text == null ? null : new global::Java.Lang.String (text);
		// The text is copied out with ToString before the temporary Java string is disposed; a
		// null result stays null. For example, Format(null, 80) sends a null text with width 80.
		string? __result = FormatFormatted (jls_text, width)?.ToString ();
		if (jls_text != null)
			jls_text.Dispose ();
		return __result;
	}

}
}
