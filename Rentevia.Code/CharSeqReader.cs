/*
 * Wraps the Java reader class "rentevia/code/CharSeqReader" as a managed Java.IO.Reader built from
 * a char sequence or string. Close and Read work in both directions. Managed calls invoke the Java
 * virtual method through _members. Java calls arrive in the static n_ callbacks, which find the
 * managed peer and call its override, so a C# subclass's overrides run when Java code uses the
 * object. Each callback delegate is created on first request and cached in a static field.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code
{
	[global::Android.Runtime.RegisterAttribute ("rentevia/code/CharSeqReader", DoNotGenerateAcw=true)]
	public class CharSeqReader : global::Java.IO.Reader {

		internal static new System.IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		protected CharSeqReader(IntPtr javaReference, JniHandleOwnership transfer) : base(javaReference, transfer)
		{
		}

		[global::Android.Runtime.RegisterAttribute (".ctor", "(Ljava/lang/CharSequence;)V", "")]
		[global::System.Runtime.Versioning.SupportedOSPlatformAttribute ("android31.0")]
		public unsafe CharSeqReader (global::Java.Lang.ICharSequence src) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			if (Handle != IntPtr.Zero)
				return;
			// Turns the sequence into a local JNI reference for the constructor argument. The
			// finally block deletes it and keeps src reachable until the Java call has returned.
			IntPtr native_src = global::Android.Runtime.CharSequence.ToLocalJniHandle(src);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_src);
				JniObjectReference o = _members.InstanceMethods.StartCreateInstance ("(Ljava/lang/CharSequence;)V", GetType (), __args);
				SetHandle(o.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Ljava/lang/CharSequence;)V", this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_src);
				GC.KeepAlive (src);
			}
		}

		[global::Android.Runtime.RegisterAttribute (".ctor", "(Ljava/lang/CharSequence;)V", "")]
		[global::System.Runtime.Versioning.SupportedOSPlatformAttribute ("android31.0")]
		public unsafe CharSeqReader (string src) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			if (Handle != IntPtr.Zero)
				return;
			// Same path as the ICharSequence constructor: the string becomes a local JNI char
			// sequence, which is released in finally.
			IntPtr native_src = global::Android.Runtime.CharSequence.ToLocalJniHandle(src);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_src);
				JniObjectReference o = _members.InstanceMethods.StartCreateInstance ("(Ljava/lang/CharSequence;)V", GetType (), __args);
				SetHandle(o.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Ljava/lang/CharSequence;)V", this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_src);
				GC.KeepAlive (src);
			}
		}

		static Delegate cb_close;
		/// <summary>
		/// Builds the Java-to-managed delegate for close once and returns the cached instance on
		/// later calls.
		/// </summary>
		static Delegate GetCloseHandler ()
		{
			if (cb_close == null)
				cb_close = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_Close);
			return cb_close;
		}

		/// <summary>
		/// Entry from Java: looks up the managed peer without taking over the handle, then runs its
		/// Close, which may be a subclass override.
		/// </summary>
		static void n_Close (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.CharSeqReader __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.CharSeqReader> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.Close ();
		}

		[global::Android.Runtime.RegisterAttribute ("close", "()V", "GetCloseHandler")]
		public override unsafe void Close ()
		{
			const string __id = "close.()V";
			try {
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
			} finally {
			}
		}

		static Delegate cb_read_arrayCII;
		/// <summary>
		/// Lazily creates and caches the delegate that Java uses to reach n_Read_arrayCII.
		/// </summary>
		static Delegate GetRead_arrayCIIHandler ()
		{
			if (cb_read_arrayCII == null)
				cb_read_arrayCII = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLII_I) n_Read_arrayCII);
			return cb_read_arrayCII;
		}

		/// <summary>
		/// Copies the Java array into a managed array and runs the managed Read. It then copies the
		/// array back so that Java sees any chars the override wrote. i and i1 pass through
		/// unchanged.
		/// </summary>
		static int n_Read_arrayCII (IntPtr jnienv, IntPtr native__this, IntPtr native_chars, int i, int i1)
		{
			global::Rentevia.Code.CharSeqReader __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.CharSeqReader> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			char[]? chars = (char[]?) JNIEnv.GetArray (native_chars, JniHandleOwnership.DoNotTransfer, typeof (char));
			int __ret = __this.Read (chars, i, i1);
			if (chars != null)
				JNIEnv.CopyArray (chars, native_chars);
			return __ret;
		}

		[global::Android.Runtime.RegisterAttribute ("read", "([CII)I", "GetRead_arrayCIIHandler")]
		public override unsafe int Read (char[] chars, int i, int i1)
		{
			const string __id = "read.([CII)I";
			// Copies chars into a new Java array, because Java cannot write into managed memory.
			// After the call, the whole array is copied back, not only the count returned. For
			// example, an 8-char buffer with 5 chars read still copies all 8. When chars is null,
			// nothing is copied back or deleted.
			IntPtr native_chars = JNIEnv.NewArray (chars);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [3];
				__args [0] = new JniArgumentValue (native_chars);
				__args [1] = new JniArgumentValue (i);
				__args [2] = new JniArgumentValue (i1);
				var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
				return __rm;
			} finally {
				if (chars != null) {
					JNIEnv.CopyArray (native_chars, chars);
					JNIEnv.DeleteLocalRef (native_chars);
				}
				GC.KeepAlive (chars);
			}
		}

		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/CharSeqReader", typeof (CharSeqReader));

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
	}
}
