/*
 * Connects the Java OnKeyShortcutListener interface with managed code in both directions.
 * IOnKeyShortcutListenerInvoker wraps a Java listener object and forwards OnKeyShortcut to it
 * through a cached method ID. Its n_ handler carries Java calls into a managed listener.
 * IOnKeyShortcutListenerImplementor is a Java-visible listener that turns each callback into a
 * .NET event. It raises the event through its Handler field with a KeyShortcutEventArgs, whose
 * Handled value becomes the listener's boolean result.
 */
using Java.Interop;
using Android.Runtime;
using System;
using System.ComponentModel;
using System.Diagnostics;


namespace Rentevia.Code.View.Listener {
	[global::Android.Runtime.Register ("rentevia/code/view/listener/OnKeyShortcutListener", DoNotGenerateAcw=true)]
	internal class IOnKeyShortcutListenerInvoker : global::Java.Lang.Object, global::Rentevia.Code.View.Listener.IOnKeyShortcutListener {
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/listener/OnKeyShortcutListener", typeof (IOnKeyShortcutListenerInvoker));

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

		public static global::Rentevia.Code.View.Listener.IOnKeyShortcutListener GetObject (IntPtr handle, JniHandleOwnership transfer)
		{
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.Listener.IOnKeyShortcutListener> (handle, transfer);
		}

		static IntPtr Validate (IntPtr handle)
		{
			// Fails before the base constructor keeps the handle if the object does not implement
			// the listener interface.
			if (!JNIEnv.IsInstanceOf (handle, java_class_ref))
				throw new InvalidCastException (string.Format ("Unable to convert instance of type '{0}' to type '{1}'.",
						JNIEnv.GetClassNameFromInstance (handle), "rentevia.code.view.listener.OnKeyShortcutListener"));
			return handle;
		}

		protected override void Dispose (bool disposing)
		{
			if (this.class_ref != IntPtr.Zero)
				JNIEnv.DeleteGlobalRef (this.class_ref);
			this.class_ref = IntPtr.Zero;
			base.Dispose (disposing);
		}

		public IOnKeyShortcutListenerInvoker (IntPtr handle, JniHandleOwnership transfer) : base (Validate (handle), transfer)
		{
			// The class is held as a global reference because the local one from GetObjectClass
			// expires with the current JNI frame.
			IntPtr local_ref = JNIEnv.GetObjectClass (Handle);
			this.class_ref = JNIEnv.NewGlobalRef (local_ref);
			JNIEnv.DeleteLocalRef (local_ref);
		}

		static Delegate cb_onKeyShortcut_ILandroid_view_KeyEvent_;
#pragma warning disable 0169
		static Delegate GetOnKeyShortcut_ILandroid_view_KeyEvent_Handler ()
		{
			if (cb_onKeyShortcut_ILandroid_view_KeyEvent_ == null)
				cb_onKeyShortcut_ILandroid_view_KeyEvent_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIL_Z) n_OnKeyShortcut_ILandroid_view_KeyEvent_);
			return cb_onKeyShortcut_ILandroid_view_KeyEvent_;
		}

		static bool n_OnKeyShortcut_ILandroid_view_KeyEvent_ (IntPtr jnienv, IntPtr native__this, int p0, IntPtr native_p1)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.Listener.IOnKeyShortcutListener> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// The second argument is wrapped without taking over the reference; the JNI caller
			// still owns it.
			var p1 = global::Java.Lang.Object.GetObject<global::Android.Views.KeyEvent> (native_p1, JniHandleOwnership.DoNotTransfer);
			bool __ret = __this.OnKeyShortcut (p0, p1);
			return __ret;
		}
#pragma warning restore 0169

		IntPtr id_onKeyShortcut_ILandroid_view_KeyEvent_;
		public unsafe bool OnKeyShortcut (int p0, global::Android.Views.KeyEvent p1)
		{
			if (id_onKeyShortcut_ILandroid_view_KeyEvent_ == IntPtr.Zero)
				id_onKeyShortcut_ILandroid_view_KeyEvent_ = JNIEnv.GetMethodID (class_ref, "onKeyShortcut", "(ILandroid/view/KeyEvent;)Z");
			JValue* __args = stackalloc JValue [2];
			__args [0] = new JValue (p0);
			// A null p1 is sent as a zero handle, which Java receives as null.
			__args [1] = new JValue ((p1 == null) ? IntPtr.Zero : ((global::Java.Lang.Object) p1).Handle);
			return JNIEnv.CallBooleanMethod (((global::Java.Lang.Object) this).Handle, id_onKeyShortcut_ILandroid_view_KeyEvent_, __args);
		}

	}

#region "Event implementation"
	/// <summary>
	/// Handled is the only mutable member; a handler sets it to decide what the Java callback
	/// returns.
	/// </summary>
	public class KeyShortcutEventArgs : global::System.EventArgs
	{
		bool handled;
		public bool Handled {
			get { return handled; }
			set { handled = value; }
		}

		public KeyShortcutEventArgs (bool handled, int p0, global::Android.Views.KeyEvent p1)
		{
			this.handled = handled;
			this.p0 = p0;
			this.p1 = p1;
		}

		int p0;
		public int P0 {
			get { return p0; }
		}

		global::Android.Views.KeyEvent p1;
		public global::Android.Views.KeyEvent P1 {
			get { return p1; }
		}
	}

	[global::Android.Runtime.Register ("mono/rentevia/code/view/listener/OnKeyShortcutListenerImplementor")]
	internal sealed class IOnKeyShortcutListenerImplementor : global::Java.Lang.Object, global::Rentevia.Code.View.Listener.IOnKeyShortcutListener {
		object sender;

		/// <summary>
		/// The base constructor takes over the local reference from StartCreateInstance, and
		/// FinishCreateInstance then runs the Java no-argument constructor. sender is stored last
		/// and is handed to every handler call.
		/// </summary>
		public IOnKeyShortcutListenerImplementor (object sender) : base (
				global::Android.Runtime.JNIEnv.StartCreateInstance ("mono/rentevia/code/view/listener/OnKeyShortcutListenerImplementor", "()V"),
				JniHandleOwnership.TransferLocalRef)
		{
			global::Android.Runtime.JNIEnv.FinishCreateInstance (((global::Java.Lang.Object) this).Handle, "()V");
			this.sender = sender;
		}

		public global::System.EventHandler<global::Rentevia.Code.View.Listener.KeyShortcutEventArgs> Handler;

		public bool OnKeyShortcut (int p0, global::Android.Views.KeyEvent p1)
		{
			// Copying the delegate first means a handler removed between the check and the call
			// cannot leave a null to invoke.
			var __h = Handler;
			if (__h == null)
				return false;
			// Handled starts as true, so the result is true unless a handler sets it to false.
			// Every handler in a multicast delegate sees the same args, so the last value written
			// wins. For example, if the first of two handlers sets false and the second leaves it
			// alone, the result is false.
			var __e = new global::Rentevia.Code.View.Listener.KeyShortcutEventArgs (true, p0, p1);
			__h (sender, __e);
			return __e.Handled;
		}

		internal static bool __IsEmpty (IOnKeyShortcutListenerImplementor value)
		{
			// True once every subscriber has been removed, since removing the last delegate leaves
			// null.
			return value.Handler == null;
		}
	}
#endregion
}
