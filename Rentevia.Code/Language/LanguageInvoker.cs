/*
 * Lets managed code hold a Java object of class rentevia/code/language/Language when no more
 * specific managed type matches its Java class. The runtime builds it from an existing JNI
 * reference through the handle constructor, and _members supplies the class lookup that both
 * overrides report.
 */
using System;
using Android.Runtime;

namespace Rentevia.Code.Language {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language']/class[@name='Language']"
	[global::Android.Runtime.Register ("rentevia/code/language/Language", DoNotGenerateAcw=true)]
	internal class LanguageInvoker : global::Rentevia.Code.Language.Language {
		/// <summary>
		/// Wraps a reference that already exists, taking it over or not according to transfer; no
		/// new Java object is created.
		/// </summary>
		public LanguageInvoker (IntPtr handle, JniHandleOwnership transfer) : base (handle, transfer) {}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		/// <summary>
		/// ThresholdType names this managed type so the runtime can tell calls on it apart from
		/// calls on a managed subclass.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/Language", typeof (LanguageInvoker));
	}
}
