/*
 * Exposes the Java exception class rentevia/code/TextWarriorException to managed code. It offers
 * two static helpers that call the Java assertVerbose and fail methods, plus a message constructor
 * that creates the Java exception object. Each of these turns its string into a JNI local string
 * reference and deletes that reference in a finally block, whether the Java call returns or
 * throws.
 */
using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {
	/// <summary>
	/// DoNotGenerateAcw makes this class wrap the existing Java type instead of emitting a Java
	/// type of its own.
	/// </summary>
	[global::Android.Runtime.Register ("rentevia/code/TextWarriorException", DoNotGenerateAcw=true)]
	public class TextWarriorException : global::Java.Lang.Exception {
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/TextWarriorException", typeof (TextWarriorException));

		internal static IntPtr class_ref {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		protected TextWarriorException (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		[Register ("assertVerbose", "(ZLjava/lang/String;)V", "")]
		public static unsafe void AssertVerbose (bool condition, string details)
		{
			// NewString creates a Java string local reference. The finally below releases it even
			// when the Java call throws, so repeated calls do not fill the JNI local reference
			// table.
			IntPtr native_details = JNIEnv.NewString (details);
			try {
				var __args = stackalloc JniArgumentValue [2];
				// Slot order follows (ZLjava/lang/String;)V: the boolean condition first, then the
				// string.
				__args [0] = new JniArgumentValue (condition);
				__args [1] = new JniArgumentValue (native_details);
				_members.StaticMethods.InvokeVoidMethod ("assertVerbose.(ZLjava/lang/String;)V", __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_details);
			}
		}

		[Register ("fail", "(Ljava/lang/String;)V", "")]
		public static unsafe void Fail (string details)
		{
			// Same pattern as AssertVerbose with a single string argument; what the Java fail
			// method does with it is decided on the Java side.
			IntPtr native_details = JNIEnv.NewString (details);
			try {
				var __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_details);
				_members.StaticMethods.InvokeVoidMethod ("fail.(Ljava/lang/String;)V", __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_details);
			}
		}

		[Register (".ctor", "(Ljava/lang/String;)V", "")]
		public unsafe TextWarriorException (string msg) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Skip creation when the runtime has already attached a Java object to this wrapper.
			if (Handle != IntPtr.Zero)
				return;

			IntPtr native_msg = JNIEnv.NewString (msg);
			try {
				var __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_msg);
				// SetHandle sits between the two steps so the new exception is bound to this
				// wrapper before construction finishes. native_msg must stay valid through
				// FinishCreateInstance, which is why its delete comes in the finally after both
				// steps.
				var __r = _members.InstanceMethods.StartCreateInstance ("(Ljava/lang/String;)V", ((object) this).GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Ljava/lang/String;)V", this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_msg);
			}
		}

	}
}
