/*
 * Exposes the Java class rentevia/code/language/xml/XMLLanguage, a subclass of Language, and three
 * of its character tests: one on three chars, one on four chars and one on a single char, each
 * returning a boolean. Managed calls to these tests pass the chars to the Java methods through
 * _members. When a managed subclass overrides a test, Java calls reach it through the matching n_
 * method, whose delegate is cached in a cb_ field and built on first request by the handler named
 * in its Register attribute. Instance returns the object from the static Java getInstance.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language.Xml {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language.xml']/class[@name='XMLLanguage']"
	[global::Android.Runtime.Register ("rentevia/code/language/xml/XMLLanguage", DoNotGenerateAcw=true)]
	public class XMLLanguage : global::Rentevia.Code.Language.Language {
		internal static IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		/// <summary>
		/// JniPeerMembers and the threshold members all report this class's _members, so the
		/// runtime resolves lookups and tells calls on this type from calls on a subclass.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Wraps an existing Java reference; there is no public constructor, so instances come from
		/// Instance or from Java.
		/// </summary>
		protected XMLLanguage (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		/// <summary>
		/// Keyed by the Java class name in package rentevia/code/language/xml. A mismatch here
		/// makes every member lookup fail at runtime.
		/// </summary>
		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/xml/XMLLanguage", typeof (XMLLanguage));

		public static unsafe global::Rentevia.Code.Language.Language Instance {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.xml']/class[@name='XMLLanguage']/method[@name='getInstance' and count(parameter)=0]"
			[Register ("getInstance", "()Lrentevia/code/language/Language;", "")]
			get {
				// Typed as Language because the Java getInstance is declared that way; cast to
				// XMLLanguage to reach the three tests below.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (_members.StaticMethods.InvokeObjectMethod ("getInstance.()Lrentevia/code/language/Language;", null).Handle, Android.Runtime.JniHandleOwnership.TransferLocalRef);
			}
		}

		/// <summary>
		/// Filled on the first call to GetIsMultilineEndDelimiter_CCCHandler and reused after; the
		/// other two cb_ fields follow the same pattern.
		/// </summary>
		static Delegate cb_isMultilineEndDelimiter_CCC;
#pragma warning disable 0169
		static Delegate GetIsMultilineEndDelimiter_CCCHandler ()
		{
			if (cb_isMultilineEndDelimiter_CCC == null)
				cb_isMultilineEndDelimiter_CCC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPCCC_Z) n_IsMultilineEndDelimiter_CCC);
			return cb_isMultilineEndDelimiter_CCC;
		}

		/// <summary>
		/// Runs when Java calls isMultilineEndDelimiter on a managed subclass's peer; the chars
		/// arrive by value, so only this needs mapping to its managed object, and the virtual call
		/// reaches the override.
		/// </summary>
		static bool n_IsMultilineEndDelimiter_CCC (IntPtr jnienv, IntPtr native__this, char c0, char c1, char c2)
		{
			// DoNotTransfer, since the reference to this belongs to the Java caller.
			global::Rentevia.Code.Language.Xml.XMLLanguage __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Xml.XMLLanguage> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			return __this.IsMultilineEndDelimiter (c0, c1, c2);
		}
#pragma warning restore 0169

		static Delegate cb_isMultilineStartDelimiter_CCCC;
#pragma warning disable 0169
		static Delegate GetIsMultilineStartDelimiter_CCCCHandler ()
		{
			if (cb_isMultilineStartDelimiter_CCCC == null)
				cb_isMultilineStartDelimiter_CCCC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPCCCC_Z) n_IsMultilineStartDelimiter_CCCC);
			return cb_isMultilineStartDelimiter_CCCC;
		}

		/// <summary>
		/// Same route as n_IsMultilineEndDelimiter_CCC, with four chars instead of three.
		/// </summary>
		static bool n_IsMultilineStartDelimiter_CCCC (IntPtr jnienv, IntPtr native__this, char c0, char c1, char c2, char c3)
		{
			global::Rentevia.Code.Language.Xml.XMLLanguage __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Xml.XMLLanguage> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			return __this.IsMultilineStartDelimiter (c0, c1, c2, c3);
		}
#pragma warning restore 0169

		static Delegate cb_isWordStart2_C;
#pragma warning disable 0169
		static Delegate GetIsWordStart2_CHandler ()
		{
			if (cb_isWordStart2_C == null)
				cb_isWordStart2_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsWordStart2_C);
			return cb_isWordStart2_C;
		}

		/// <summary>
		/// Same route for the single-char test isWordStart2.
		/// </summary>
		static bool n_IsWordStart2_C (IntPtr jnienv, IntPtr native__this, char c)
		{
			global::Rentevia.Code.Language.Xml.XMLLanguage __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Xml.XMLLanguage> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			return __this.IsWordStart2 (c);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.xml']/class[@name='XMLLanguage']/method[@name='isMultilineEndDelimiter' and count(parameter)=3 and parameter[1][@type='char'] and parameter[2][@type='char'] and parameter[3][@type='char']]"
		[Register ("isMultilineEndDelimiter", "(CCC)Z", "GetIsMultilineEndDelimiter_CCCHandler")]
		public virtual unsafe bool IsMultilineEndDelimiter (char c0, char c1, char c2)
		{
			// Each C# char is passed as a Java char; both are 16-bit UTF-16 code units, so values
			// go across unchanged.
			JniArgumentValue* __args = stackalloc JniArgumentValue [3];
			__args [0] = new JniArgumentValue (c0);
			__args [1] = new JniArgumentValue (c1);
			__args [2] = new JniArgumentValue (c2);
			// The descriptor (CCC)Z means three char parameters and a boolean result; it must
			// match the Java method or the lookup fails.
			return _members.InstanceMethods.InvokeVirtualBooleanMethod ("isMultilineEndDelimiter.(CCC)Z", this, __args);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.xml']/class[@name='XMLLanguage']/method[@name='isMultilineStartDelimiter' and count(parameter)=4 and parameter[1][@type='char'] and parameter[2][@type='char'] and parameter[3][@type='char'] and parameter[4][@type='char']]"
		[Register ("isMultilineStartDelimiter", "(CCCC)Z", "GetIsMultilineStartDelimiter_CCCCHandler")]
		public virtual unsafe bool IsMultilineStartDelimiter (char c0, char c1, char c2, char c3)
		{
			JniArgumentValue* __args = stackalloc JniArgumentValue [4];
			__args [0] = new JniArgumentValue (c0);
			__args [1] = new JniArgumentValue (c1);
			__args [2] = new JniArgumentValue (c2);
			__args [3] = new JniArgumentValue (c3);
			// Four chars in and a boolean out, as the (CCCC)Z descriptor states; the order in
			// __args is the Java parameter order.
			return _members.InstanceMethods.InvokeVirtualBooleanMethod ("isMultilineStartDelimiter.(CCCC)Z", this, __args);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.xml']/class[@name='XMLLanguage']/method[@name='isWordStart2' and count(parameter)=1 and parameter[1][@type='char']]"
		[Register ("isWordStart2", "(C)Z", "GetIsWordStart2_CHandler")]
		public virtual unsafe bool IsWordStart2 (char c)
		{
			// A one-slot argument array on the stack, so the call allocates nothing on the heap.
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (c);
			return _members.InstanceMethods.InvokeVirtualBooleanMethod ("isWordStart2.(C)Z", this, __args);
		}
	}
}
