/*
 * Exposes the Java class rentevia/code/language/lua/LuaLanguage, a subclass of Language, to
 * managed code. It has no public constructor; the only way shown to get an instance is Instance,
 * which calls the static Java getInstance through _members.
 */
using System;
using Android.Runtime;

namespace Rentevia.Code.Language.Lua {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaLanguage']"
	[global::Android.Runtime.Register ("rentevia/code/language/lua/LuaLanguage", DoNotGenerateAcw=true)]
	public class LuaLanguage : global::Rentevia.Code.Language.Language {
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
		/// Threshold members identify this class so the runtime can separate calls on it from calls
		/// on a managed subclass.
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
		/// Wraps a reference that already exists; it never asks Java to create an object.
		/// </summary>
		protected LuaLanguage (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/lua/LuaLanguage", typeof (LuaLanguage));

		public static unsafe global::Rentevia.Code.Language.Language Instance {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaLanguage']/method[@name='getInstance' and count(parameter)=0]"
			[Register ("getInstance", "()Lrentevia/code/language/Language;", "")]
			get {
				// The Java method is declared to return Language, so the property is typed as
				// Language too; callers needing LuaLanguage members must cast, and the descriptor
				// must keep the base return type to match the Java signature.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (_members.StaticMethods.InvokeObjectMethod ("getInstance.()Lrentevia/code/language/Language;", null).Handle, Android.Runtime.JniHandleOwnership.TransferLocalRef);
			}
		}
	}
}
