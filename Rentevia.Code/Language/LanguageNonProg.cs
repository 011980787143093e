/*
 * Exposes the Java class rentevia/code/language/LanguageNonProg, a subclass of Language, to
 * managed code. It has no public constructor, so managed callers reach it through Instance, which
 * calls the static Java getInstance through the cached _members and wraps the returned reference.
 */
using System;
using Android.Runtime;

namespace Rentevia.Code.Language {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language']/class[@name='LanguageNonProg']"
	[global::Android.Runtime.Register ("rentevia/code/language/LanguageNonProg", DoNotGenerateAcw=true)]
	public class LanguageNonProg : global::Rentevia.Code.Language.Language {
		/// <summary>
		/// Hands the JNI class handle held by _members to other code in the assembly.
		/// </summary>
		internal static IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		/// <summary>
		/// ThresholdClass and ThresholdType name this binding's Java class and managed type,
		/// letting the runtime tell calls made on this exact type from calls made on a managed
		/// subclass.
		/// </summary>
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
		/// Wraps an existing Java reference rather than creating one; being protected, ordinary
		/// callers cannot reach it.
		/// </summary>
		protected LanguageNonProg (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/LanguageNonProg", typeof (LanguageNonProg));

		public static unsafe global::Rentevia.Code.Language.LanguageNonProg Instance {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/class[@name='LanguageNonProg']/method[@name='getInstance' and count(parameter)=0]"
			[Register ("getInstance", "()Lrentevia/code/language/LanguageNonProg;", "")]
			get {
				// The local reference returned by getInstance is passed with TransferLocalRef, so
				// the wrapper owns and releases it; the name and descriptor string must match the
				// Java method exactly or the lookup fails at runtime.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.LanguageNonProg> (_members.StaticMethods.InvokeObjectMethod ("getInstance.()Lrentevia/code/language/LanguageNonProg;", null).Handle, Android.Runtime.JniHandleOwnership.TransferLocalRef);
			}
		}
	}
}
