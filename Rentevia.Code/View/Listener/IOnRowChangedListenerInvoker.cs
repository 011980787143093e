/*
 * Connects the Java OnRowChangedListener interface with managed code. IOnRowChangedListenerInvoker
 * wraps a Java listener and forwards OnRowChanged(int) to it through a method ID that it looks up
 * once. Its n_ handler carries Java calls into a managed listener.
 * IOnRowChangedListenerImplementor is a Java-visible listener that raises a .NET event with
 * RowChangedEventArgs holding the int it received.
 */
using Java.Interop;
using Android.Runtime;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;


namespace Rentevia.Code.View.Listener {
	[global::Android.Runtime.Register ("rentevia/code/view/listener/OnRowChangedListener", DoNotGenerateAcw=true)]
	internal class IOnRowChangedListenerInvoker : global::Java.Lang.Object, global::Rentevia.Code.View.Listener.IOnRowChangedListener {
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/listener/OnRowChangedListener", typeof (IOnRowChangedListenerInvoker));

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

		IntPtr class_ref;

		public static global::Rentevia.Code.View.Listener.IOnRowChangedListener GetObject (IntPtr handle, JniHandleOwnership transfer)
		{
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.Listener.IOnRowChangedListener> (handle, transfer);
		}

		static IntPtr Validate (IntPtr handle)
		{
			// Rejects, with InvalidCastException, any object that does not implement the listener
			// interface, before the base constructor runs.
			if (!JNIEnv.IsInstanceOf (handle, java_class_ref))
				throw new InvalidCastException (string.Format ("Unable to convert instance of type '{0}' to type '{1}'.",
						JNIEnv.GetClassNameFromInstance (handle), "rentevia.code.view.listener.OnRowChangedListener"));
			return handle;
		}

		protected override void Dispose (bool disposing)
		{
			if (this.class_ref != IntPtr.Zero)
				JNIEnv.DeleteGlobalRef (this.class_ref);
			this.class_ref = IntPtr.Zero;
			base.Dispose (disposing);
		}

		public IOnRowChangedListenerInvoker (IntPtr handle, JniHandleOwnership transfer) : base (Validate (handle), transfer)
		{
			// The local class reference is promoted to a global one so it stays valid across later
			// calls, then released.
			IntPtr local_ref = JNIEnv.GetObjectClass (Handle);
			this.class_ref = JNIEnv.NewGlobalRef (local_ref);
			JNIEnv.DeleteLocalRef (local_ref);
		}

		static Delegate cb_onRowChanged_I;
#pragma warning disable 0169
		static Delegate GetOnRowChanged_IHandler ()
		{
			if (cb_onRowChanged_I == null)
				cb_onRowChanged_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_V) n_OnRowChanged_I);
			return cb_onRowChanged_I;
		}

		static void n_OnRowChanged_I (IntPtr jnienv, IntPtr native__this, int p0)
		{
			// Resolves the managed listener without taking ownership of the receiver reference;
			// the int needs no conversion.
			var __this = global::Java.Lang.Object.GetObject<Rentevia.Code.View.Listener.IOnRowChangedListener> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.OnRowChanged (p0);
		}
#pragma warning restore 0169

		IntPtr id_onRowChanged_I;
		public unsafe void OnRowChanged (int p0)
		{
			// Looked up on the concrete class on the first call only.
			if (id_onRowChanged_I == IntPtr.Zero)
				id_onRowChanged_I = JNIEnv.GetMethodID (class_ref, "onRowChanged", "(I)V");
			JValue* __args = stackalloc JValue [1];
			__args [0] = new JValue (p0);
			// Has no result; any Java exception surfaces from this call.
			JNIEnv.CallVoidMethod  (((global::Java.Lang.Object) this).Handle, id_onRowChanged_I, __args);
		}

	}

#region "Event implementation"
	/// <summary>
	/// Immutable once built; P0 returns the int given to the constructor.
	/// </summary>
	public class RowChangedEventArgs : global::System.EventArgs
	{
		public RowChangedEventArgs (int p0)
		{
			this.p0 = p0;
		}

		int p0;
		public int P0 {
			get { return p0; }
		}
	}

	[global::Android.Runtime.Register ("mono/rentevia/code/view/listener/OnRowChangedListenerImplementor")]
	internal sealed class IOnRowChangedListenerImplementor : global::Java.Lang.Object, global::Rentevia.Code.View.Listener.IOnRowChangedListener {
		object sender;

		/// <summary>
		/// The Java object is created and its constructor finished before sender is stored.
		/// </summary>
		public IOnRowChangedListenerImplementor (object sender) : base (
				global::Android.Runtime.JNIEnv.StartCreateInstance ("mono/rentevia/code/view/listener/OnRowChangedListenerImplementor", "()V"),
				JniHandleOwnership.TransferLocalRef)
		{
			global::Android.Runtime.JNIEnv.FinishCreateInstance (((global::Java.Lang.Object) this).Handle, "()V");
			this.sender = sender;
		}

		public global::System.EventHandler<global::Rentevia.Code.View.Listener.RowChangedEventArgs> Handler;

		public void OnRowChanged (int p0)
		{
			var __h = Handler;
			// No subscribers means the callback is dropped without error; otherwise each handler
			// gets sender and the same args.
			if (__h != null)
				__h (sender, new global::Rentevia.Code.View.Listener.RowChangedEventArgs (p0));
		}

		internal static bool __IsEmpty (IOnRowChangedListenerImplementor value)
		{
			// True when no delegate is left in Handler.
			return value.Handler == null;
		}
	}
#endregion
}
