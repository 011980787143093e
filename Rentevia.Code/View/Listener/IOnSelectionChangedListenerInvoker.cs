/*
 * Connects the Java OnSelectionChangedListener interface, whose method takes a boolean and two
 * ints, with managed code. IOnSelectionChangedListenerInvoker wraps a Java listener and forwards
 * calls to it through a method ID that it looks up once. Its n_ handler carries Java calls into a
 * managed listener. IOnSelectionChangedListenerImplementor is a Java-visible listener that raises
 * a .NET event with SelectionChangedEventArgs holding the three values in call order.
 */
using Java.Interop;
using Android.Runtime;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;


namespace Rentevia.Code.View.Listener {
	[global::Android.Runtime.Register ("rentevia/code/view/listener/OnSelectionChangedListener", DoNotGenerateAcw=true)]
	internal class IOnSelectionChangedListenerInvoker : global::Java.Lang.Object, global::Rentevia.Code.View.Listener.IOnSelectionChangedListener {
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/listener/OnSelectionChangedListener", typeof (IOnSelectionChangedListenerInvoker));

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

		public static global::Rentevia.Code.View.Listener.IOnSelectionChangedListener GetObject (IntPtr handle, JniHandleOwnership transfer)
		{
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.Listener.IOnSelectionChangedListener> (handle, transfer);
		}

		static IntPtr Validate (IntPtr handle)
		{
			// The message names the object's real class, so a failed cast shows what was passed.
			if (!JNIEnv.IsInstanceOf (handle, java_class_ref))
				throw new InvalidCastException (string.Format ("Unable to convert instance of type '{0}' to type '{1}'.",
						JNIEnv.GetClassNameFromInstance (handle), "rentevia.code.view.listener.OnSelectionChangedListener"));
			return handle;
		}

		protected override void Dispose (bool disposing)
		{
			if (this.class_ref != IntPtr.Zero)
				JNIEnv.DeleteGlobalRef (this.class_ref);
			this.class_ref = IntPtr.Zero;
			base.Dispose (disposing);
		}

		public IOnSelectionChangedListenerInvoker (IntPtr handle, JniHandleOwnership transfer) : base (Validate (handle), transfer)
		{
			// GetObjectClass gives a local reference, which is kept only long enough to make the
			// global one owned by this invoker.
			IntPtr local_ref = JNIEnv.GetObjectClass (Handle);
			this.class_ref = JNIEnv.NewGlobalRef (local_ref);
			JNIEnv.DeleteLocalRef (local_ref);
		}


		static Delegate cb_onSelectionChanged_ZII;
#pragma warning disable 0169
		static Delegate GetOnSelectionChanged_ZIIHandler ()
		{
			if (cb_onSelectionChanged_ZII == null)
				cb_onSelectionChanged_ZII = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPZII_V) n_OnSelectionChanged_ZII);
			return cb_onSelectionChanged_ZII;
		}

		static void n_OnSelectionChanged_ZII (IntPtr jnienv, IntPtr native__this, bool p0, int p1, int p2)
		{
			// The bool and ints arrive already as managed values; only the receiver needs a
			// lookup.
			var __this = global::Java.Lang.Object.GetObject<Rentevia.Code.View.Listener.IOnSelectionChangedListener> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.OnSelectionChanged (p0, p1, p2);
		}
#pragma warning restore 0169

		IntPtr id_onSelectionChanged_ZII;
		public unsafe void OnSelectionChanged (bool p0, int p1, int p2)
		{
			if (id_onSelectionChanged_ZII == IntPtr.Zero)
				id_onSelectionChanged_ZII = JNIEnv.GetMethodID (class_ref, "onSelectionChanged", "(ZII)V");
			// Arguments are packed in signature order Z, I, I, so p0, p1 and p2 must stay in this
			// order.
			JValue* __args = stackalloc JValue [3];
			__args [0] = new JValue (p0);
			__args [1] = new JValue (p1);
			__args [2] = new JValue (p2);
			JNIEnv.CallVoidMethod  (((global::Java.Lang.Object) this).Handle, id_onSelectionChanged_ZII, __args);
		}

	}

#region "Event implementation"
	/// <summary>
	/// Immutable; P0, P1 and P2 return the constructor's three arguments unchanged.
	/// </summary>
	public class SelectionChangedEventArgs : global::System.EventArgs
	{
		public SelectionChangedEventArgs (bool p0, int p1, int p2)
		{
			this.p0 = p0;
			this.p1 = p1;
			this.p2 = p2;
		}

		bool p0;
		public bool P0 {
			get { return p0; }
		}
	int p1;
	public int P1 {
			get { return p1; }
		}
	int p2;
	public int P2 {
			get { return p2; }
		}
	}

	[global::Android.Runtime.Register ("mono/rentevia/code/view/listener/OnSelectionChangedListenerImplementor")]
	internal sealed class IOnSelectionChangedListenerImplementor : global::Java.Lang.Object, global::Rentevia.Code.View.Listener.IOnSelectionChangedListener {
		object sender;

		/// <summary>
		/// The base constructor takes the local reference from StartCreateInstance, then
		/// FinishCreateInstance runs the Java constructor.
		/// </summary>
		public IOnSelectionChangedListenerImplementor (object sender) : base (
				global::Android.Runtime.JNIEnv.StartCreateInstance ("mono/rentevia/code/view/listener/OnSelectionChangedListenerImplementor", "()V"),
				JniHandleOwnership.TransferLocalRef)
		{
			global::Android.Runtime.JNIEnv.FinishCreateInstance (((global::Java.Lang.Object) this).Handle, "()V");
			this.sender = sender;
		}

		public global::System.EventHandler<global::Rentevia.Code.View.Listener.SelectionChangedEventArgs> Handler;

		public void OnSelectionChanged (bool p0, int p1, int p2)
		{
			// Reading Handler once keeps the null check and the call on the same delegate.
			var __h = Handler;
			if (__h != null)
				__h (sender, new global::Rentevia.Code.View.Listener.SelectionChangedEventArgs (p0, p1, p2));
		}

		internal static bool __IsEmpty (IOnSelectionChangedListenerImplementor value)
		{
			// True once every handler has been removed.
			return value.Handler == null;
		}
	}
#endregion
}
