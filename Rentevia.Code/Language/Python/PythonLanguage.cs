/*
 * Exposes the Java class rentevia/code/language/python/PythonLanguage, a subclass of Language, to
 * managed code. Without a public constructor, managed code reaches it through Instance, which
 * calls the static Java getInstance via _members and wraps the reference as a PythonLanguage.
 */
using System;
using Android.Runtime;

namespace Rentevia.Code.Language.Python {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language.python']/class[@name='PythonLanguage']"
	[global::Android.Runtime.Register ("rentevia/code/language/python/PythonLanguage", DoNotGenerateAcw=true)]
	public class PythonLanguage : global::Rentevia.Code.Language.Language {
		/// <summary>
		/// Raw JNI class handle taken from _members, made available within the assembly.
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
		/// Wraps a Java reference that already exists; no Java object is created here.
		/// </summary>
		protected PythonLanguage (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/python/PythonLanguage", typeof (PythonLanguage));

		/// <summary>
		/// Unlike the Lua and XML languages, getInstance here is declared to return PythonLanguage,
		/// so no cast from Language is needed.
		/// </summary>
		public static unsafe global::Rentevia.Code.Language.Python.PythonLanguage Instance {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.python']/class[@name='PythonLanguage']/method[@name='getInstance' and count(parameter)=0]"
			[Register ("getInstance", "()Lrentevia/code/language/python/PythonLanguage;", "")]
			get {
				// TransferLocalRef hands the returned local reference to the wrapper, which then
				// owns and releases it.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Python.PythonLanguage> (_members.StaticMethods.InvokeObjectMethod ("getInstance.()Lrentevia/code/language/python/PythonLanguage;", null).Handle, Android.Runtime.JniHandleOwnership.TransferLocalRef);
			}
		}
	}
}
