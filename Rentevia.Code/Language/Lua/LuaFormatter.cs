/*
 * Exposes the Java class rentevia/code/language/lua/LuaFormatter, which extends DefFormatter, to
 * managed code. Managed code can either construct a new Java instance with the public constructor
 * or fetch one through Instance from the static Java getInstance; both go through the JNI members
 * cached in _members.
 */
using System;
using Android.Runtime;

namespace Rentevia.Code.Language.Lua {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaFormatter']"
	[global::Android.Runtime.Register ("rentevia/code/language/lua/LuaFormatter", DoNotGenerateAcw=true)]
	public class LuaFormatter : global::Rentevia.Code.Language.DefFormatter {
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
		/// Both threshold members report this class, so the runtime can tell a call on LuaFormatter
		/// itself from one on a managed subclass.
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
		/// Wraps an existing Java reference; the public constructor below is the one that creates a
		/// new Java object.
		/// </summary>
		protected LuaFormatter (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/lua/LuaFormatter", typeof (LuaFormatter));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaFormatter']/constructor[@name='LuaFormatter' and count(parameter)=0]"
		[Register (".ctor", "()V", "")]
		public unsafe LuaFormatter () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Skips creation when a handle is already attached, so the Java object is not made
			// twice.
			if (Handle != IntPtr.Zero)
				return;

			// Creating with this.GetType() makes a managed subclass get an instance of its own
			// Java class, and SetHandle links the new reference before FinishCreateInstance runs
			// the ()V constructor.
			global::Java.Interop.JniObjectReference __r = _members.InstanceMethods.StartCreateInstance ("()V", this.GetType (), null);
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		}

		public static unsafe global::Rentevia.Code.Language.Lua.LuaFormatter Instance {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaFormatter']/method[@name='getInstance' and count(parameter)=0]"
			[Register ("getInstance", "()Lrentevia/code/language/lua/LuaFormatter;", "")]
			get {
				// Under TransferLocalRef the wrapper owns the returned local reference and
				// releases it.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaFormatter> (_members.StaticMethods.InvokeObjectMethod ("getInstance.()Lrentevia/code/language/lua/LuaFormatter;", null).Handle, Android.Runtime.JniHandleOwnership.TransferLocalRef);
			}
		}
	}
}
