/*
 * Exposes two Java panel classes, AutoCompletePanel and ClipboardPanel, as managed peers so C#
 * code can drive them over JNI. Each public member packs its arguments into a stack-allocated
 * JniArgumentValue array and invokes the Java member through the class's static _members table,
 * keyed by a "name.signature" string. For calls coming from Java, each overridable method has a
 * handler that lazily creates and caches a delegate to an n_ callback, which finds the managed
 * peer for the Java this pointer and calls the virtual method. The public constructors create the
 * Java object in two steps around SetHandle, while the protected IntPtr constructors wrap an
 * existing Java reference.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View {

	/// <summary>
	/// The Register name ties this type to the Java class with that JNI name, and DoNotGenerateAcw
	/// tells the build not to emit a Java wrapper for it, so the Java class must already exist.
	/// </summary>
	[Register ("rentevia/code/view/AutoCompletePanel", DoNotGenerateAcw = true)]
	public class AutoCompletePanel : global::Java.Lang.Object {
		/// <summary>
		/// These cached callback delegates are static, so one delegate per method serves every
		/// panel; each stays null until its Get…Handler is first called.
		/// </summary>
		static Delegate cb_dismiss;
		static Delegate cb_setBackground_Landroid_graphics_drawable_Drawable_;
		static Delegate cb_setBackgroundColor_I;
		static Delegate cb_setTextColor_I;
		static Delegate cb_setWidth_I;
		static Delegate cb_show;
		static Delegate cb_update_Ljava_lang_CharSequence_;

		/// <summary>
		/// Every method and static property below looks up its Java counterpart through this table,
		/// using the exact JNI signature, so a signature string must match the Java declaration or
		/// the lookup fails at run time.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/AutoCompletePanel", typeof (AutoCompletePanel));

		/// <summary>
		/// Gives the raw JNI handle of the Java class itself, not of an instance.
		/// </summary>
		internal static IntPtr class_ref {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		public override JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		/// <summary>
		/// ThresholdClass and ThresholdType report this binding's own Java class and managed type,
		/// which the Java.Lang.Object base compares against a subclass's type when dispatching
		/// calls.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Used when wrapping a Java object that already exists; transfer says whether this peer
		/// takes over the given reference or leaves it with the caller.
		/// </summary>
		protected AutoCompletePanel (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer)
		{
		}

		[Register (".ctor", "(Lrentevia/code/view/FreeScrollingTextField;)V", "")]
		public unsafe AutoCompletePanel (global::Rentevia.Code.View.FreeScrollingTextField textField)
			: base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			const string signature = "(Lrentevia/code/view/FreeScrollingTextField;)V";

			// A non-zero Handle means a Java object is already bound to this peer, so creating
			// another would orphan one of them.
			if (Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* args = stackalloc JniArgumentValue [1];
				// A null text field is passed to Java as a null reference (IntPtr.Zero).
				args [0] = new JniArgumentValue (textField == null ? IntPtr.Zero : textField.Handle);
				// StartCreateInstance allocates the Java object for GetType(), which may be a
				// subclass. The handle is set before FinishCreateInstance runs the Java
				// constructor, so callbacks made during construction can already find this peer.
				var reference = _members.InstanceMethods.StartCreateInstance (signature, GetType (), args);
				SetHandle (reference.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance (signature, this, args);
			} finally {
				// Keeps textField reachable until the call ends, because only its raw handle was
				// passed to Java and the collector cannot see that use.
				global::System.GC.KeepAlive (textField);
			}
		}

		/// <summary>
		/// A static Java property, so one Language value is shared by every AutoCompletePanel on
		/// the Java side. The getter takes ownership of the returned local reference via
		/// TransferLocalRef.
		/// </summary>
		public static unsafe global::Rentevia.Code.Language.Language Language {
			[Register ("getLanguage", "()Lrentevia/code/language/Language;", "")]
			get {
				var result = _members.StaticMethods.InvokeObjectMethod ("getLanguage.()Lrentevia/code/language/Language;", null);
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (result.Handle, JniHandleOwnership.TransferLocalRef);
			}
			[Register ("setLanguage", "(Lrentevia/code/language/Language;)V", "")]
			set {
				try {
					JniArgumentValue* args = stackalloc JniArgumentValue [1];
					args [0] = new JniArgumentValue (value == null ? IntPtr.Zero : value.Handle);
					_members.StaticMethods.InvokeVoidMethod ("setLanguage.(Lrentevia/code/language/Language;)V", args);
				} finally {
					// Keeps value alive while Java holds only its raw handle from args.
					global::System.GC.KeepAlive (value);
				}
			}
		}

		/// <summary>
		/// Wraps n_Dismiss once with JNINativeWrapper.CreateDelegate for use at the JNI boundary,
		/// and reuses the cached delegate on later calls.
		/// </summary>
		static Delegate GetDismissHandler ()
		{
			if (cb_dismiss == null)
				cb_dismiss = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_V (n_Dismiss));
			return cb_dismiss;
		}

		static void n_Dismiss (IntPtr jnienv, IntPtr native__this)
		{
			// DoNotTransfer is used because the this reference belongs to the Java caller and must
			// not be released by the peer.
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.Dismiss ();
		}

		[Register ("dismiss", "()V", "GetDismissHandler")]
		public virtual unsafe void Dismiss ()
		{
			// A virtual Java call, so any Java override of dismiss runs.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("dismiss.()V", this, null);
		}

		static Delegate GetSetBackground_Landroid_graphics_drawable_Drawable_Handler ()
		{
			if (cb_setBackground_Landroid_graphics_drawable_Drawable_ == null)
				cb_setBackground_Landroid_graphics_drawable_Drawable_ = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PPL_V (n_SetBackground_Landroid_graphics_drawable_Drawable_));
			return cb_setBackground_Landroid_graphics_drawable_Drawable_;
		}

		static void n_SetBackground_Landroid_graphics_drawable_Drawable_ (IntPtr jnienv, IntPtr native__this, IntPtr native_color)
		{
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// native_color holds a Drawable reference; it is wrapped without taking ownership, as
			// the Java caller still owns it.
			var color = global::Java.Lang.Object.GetObject<global::Android.Graphics.Drawables.Drawable> (native_color, JniHandleOwnership.DoNotTransfer);
			panel.SetBackground (color);
		}

		[Register ("setBackground", "(Landroid/graphics/drawable/Drawable;)V", "GetSetBackground_Landroid_graphics_drawable_Drawable_Handler")]
		public virtual unsafe void SetBackground (global::Android.Graphics.Drawables.Drawable color)
		{
			try {
				JniArgumentValue* args = stackalloc JniArgumentValue [1];
				args [0] = new JniArgumentValue (color == null ? IntPtr.Zero : color.Handle);
				_members.InstanceMethods.InvokeVirtualVoidMethod ("setBackground.(Landroid/graphics/drawable/Drawable;)V", this, args);
			} finally {
				// The drawable's handle went to Java as a raw pointer, so the managed object is
				// kept alive until the call returns.
				global::System.GC.KeepAlive (color);
			}
		}

		static Delegate GetSetBackgroundColor_IHandler ()
		{
			if (cb_setBackgroundColor_I == null)
				cb_setBackgroundColor_I = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PPI_V (n_SetBackgroundColor_I));
			return cb_setBackgroundColor_I;
		}

		static void n_SetBackgroundColor_I (IntPtr jnienv, IntPtr native__this, int color)
		{
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.SetBackgroundColor (color);
		}

		[Register ("setBackgroundColor", "(I)V", "GetSetBackgroundColor_IHandler")]
		public virtual unsafe void SetBackgroundColor (int color)
		{
			JniArgumentValue* args = stackalloc JniArgumentValue [1];
			// An int is passed by value, so unlike the object overloads no handle, KeepAlive or
			// reference cleanup is needed.
			args [0] = new JniArgumentValue (color);
			_members.InstanceMethods.InvokeVirtualVoidMethod ("setBackgroundColor.(I)V", this, args);
		}

		static Delegate GetSetTextColor_IHandler ()
		{
			if (cb_setTextColor_I == null)
				cb_setTextColor_I = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PPI_V (n_SetTextColor_I));
			return cb_setTextColor_I;
		}

		static void n_SetTextColor_I (IntPtr jnienv, IntPtr native__this, int color)
		{
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.SetTextColor (color);
		}

		[Register ("setTextColor", "(I)V", "GetSetTextColor_IHandler")]
		public virtual unsafe void SetTextColor (int color)
		{
			JniArgumentValue* args = stackalloc JniArgumentValue [1];
			args [0] = new JniArgumentValue (color);
			// For example, Java's setTextColor receives exactly the int given here, with no
			// conversion on the managed side.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("setTextColor.(I)V", this, args);
		}

		static Delegate GetSetWidth_IHandler ()
		{
			if (cb_setWidth_I == null)
				cb_setWidth_I = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PPI_V (n_SetWidth_I));
			return cb_setWidth_I;
		}

		static void n_SetWidth_I (IntPtr jnienv, IntPtr native__this, int width)
		{
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.SetWidth (width);
		}

		[Register ("setWidth", "(I)V", "GetSetWidth_IHandler")]
		public virtual unsafe void SetWidth (int width)
		{
			JniArgumentValue* args = stackalloc JniArgumentValue [1];
			args [0] = new JniArgumentValue (width);
			// The width goes to Java unchanged; no range check is done here.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("setWidth.(I)V", this, args);
		}

		static Delegate GetShowHandler ()
		{
			if (cb_show == null)
				cb_show = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_V (n_Show));
			return cb_show;
		}

		static void n_Show (IntPtr jnienv, IntPtr native__this)
		{
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.Show ();
		}

		[Register ("show", "()V", "GetShowHandler")]
		public virtual unsafe void Show ()
		{
			// Like dismiss, this is called virtually, so a Java override of show takes effect.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("show.()V", this, null);
		}

		static Delegate GetUpdate_Ljava_lang_CharSequence_Handler ()
		{
			if (cb_update_Ljava_lang_CharSequence_ == null)
				cb_update_Ljava_lang_CharSequence_ = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PPL_V (n_Update_Ljava_lang_CharSequence_));
			return cb_update_Ljava_lang_CharSequence_;
		}

		static void n_Update_Ljava_lang_CharSequence_ (IntPtr jnienv, IntPtr native__this, IntPtr native_constraint)
		{
			var panel = global::Java.Lang.Object.GetObject<AutoCompletePanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// The constraint reference is wrapped as ICharSequence without ownership; a null
			// reference from Java gives a null constraint.
			var constraint = global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (native_constraint, JniHandleOwnership.DoNotTransfer);
			panel.Update (constraint);
		}

		[Register ("update", "(Ljava/lang/CharSequence;)V", "GetUpdate_Ljava_lang_CharSequence_Handler")]
		public virtual unsafe void Update (global::Java.Lang.ICharSequence constraint)
		{
			// ToLocalJniHandle makes a new local reference that this method owns, so it is deleted
			// in finally whether or not the Java call throws.
			IntPtr native_constraint = CharSequence.ToLocalJniHandle (constraint);
			try {
				JniArgumentValue* args = stackalloc JniArgumentValue [1];
				args [0] = new JniArgumentValue (native_constraint);
				_members.InstanceMethods.InvokeVirtualVoidMethod ("update.(Ljava/lang/CharSequence;)V", this, args);
			} finally {
				JNIEnv.DeleteLocalRef (native_constraint);
				global::System.GC.KeepAlive (constraint);
			}
		}

		public void Update (string constraint)
		{
			// A null string becomes a null Java reference. Otherwise a temporary Java.Lang.String
			// is built, passed through the ICharSequence overload and then disposed to free its
			// Java object early.
			var jlconstraint = constraint == null ? null : new global::Java.Lang.String (constraint);
			Update (jlconstraint);
			jlconstraint?.Dispose ();
		}

		[Register ("updateLanguage", "()V", "")]
		public static unsafe void UpdateLanguage ()
		{
			// A static call with no arguments.
			_members.StaticMethods.InvokeVoidMethod ("updateLanguage.()V", null);
		}
	}

	/// <summary>
	/// Binds the Java ClipboardPanel class in the same way as AutoCompletePanel, with an added
	/// protected field accessor and a Context getter.
	/// </summary>
	[Register ("rentevia/code/view/ClipboardPanel", DoNotGenerateAcw = true)]
	public class ClipboardPanel : global::Java.Lang.Object {
		static Delegate cb_getContext;
		static Delegate cb_hide;
		static Delegate cb_show;
		static Delegate cb_startClipboardAction;
		static Delegate cb_stopClipboardAction;

		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/ClipboardPanel", typeof (ClipboardPanel));

		/// <summary>
		/// Each get reads the Java field _textField anew and returns its wrapper. Nothing is cached
		/// on the managed side, so a change made in Java is seen on the next read.
		/// </summary>
		[Register ("_textField")]
		protected global::Rentevia.Code.View.FreeScrollingTextField TextField {
			get {
				var result = _members.InstanceFields.GetObjectValue ("_textField.Lrentevia/code/view/FreeScrollingTextField;", this);
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.FreeScrollingTextField> (result.Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				// The setter writes through a temporary local reference that is deleted in
				// finally, so no local reference is left behind after the write.
				IntPtr native_value = JNIEnv.ToLocalJniHandle (value);
				try {
					_members.InstanceFields.SetValue ("_textField.Lrentevia/code/view/FreeScrollingTextField;", this, new JniObjectReference (native_value, JniObjectReferenceType.Invalid));
				} finally {
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}

		internal static IntPtr class_ref {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		public override JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		protected ClipboardPanel (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer)
		{
		}

		[Register (".ctor", "(Lrentevia/code/view/FreeScrollingTextField;)V", "")]
		public unsafe ClipboardPanel (global::Rentevia.Code.View.FreeScrollingTextField textField)
			: base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			const string signature = "(Lrentevia/code/view/FreeScrollingTextField;)V";

			// As in AutoCompletePanel, an existing handle means the Java object is already bound
			// and must not be created twice.
			if (Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* args = stackalloc JniArgumentValue [1];
				args [0] = new JniArgumentValue (textField == null ? IntPtr.Zero : textField.Handle);
				var reference = _members.InstanceMethods.StartCreateInstance (signature, GetType (), args);
				// The handle must be set before FinishCreateInstance so Java callbacks during the
				// constructor can reach this peer.
				SetHandle (reference.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance (signature, this, args);
			} finally {
				global::System.GC.KeepAlive (textField);
			}
		}

		static Delegate GetGetContextHandler ()
		{
			if (cb_getContext == null)
				cb_getContext = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_L (n_GetContext));
			return cb_getContext;
		}

		static IntPtr n_GetContext (IntPtr jnienv, IntPtr native__this)
		{
			var panel = global::Java.Lang.Object.GetObject<ClipboardPanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Returns a new local reference to the Java caller, which then owns it; the panel's
			// Context wrapper itself is not released here.
			return JNIEnv.ToLocalJniHandle (panel.Context);
		}

		public virtual unsafe global::Android.Content.Context Context {
			[Register ("getContext", "()Landroid/content/Context;", "GetGetContextHandler")]
			get {
				// The result's local reference passes to the returned wrapper via
				// TransferLocalRef.
				var result = _members.InstanceMethods.InvokeVirtualObjectMethod ("getContext.()Landroid/content/Context;", this, null);
				return global::Java.Lang.Object.GetObject<global::Android.Content.Context> (result.Handle, JniHandleOwnership.TransferLocalRef);
			}
		}

		static Delegate GetHideHandler ()
		{
			if (cb_hide == null)
				cb_hide = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_V (n_Hide));
			return cb_hide;
		}

		static void n_Hide (IntPtr jnienv, IntPtr native__this)
		{
			var panel = global::Java.Lang.Object.GetObject<ClipboardPanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.Hide ();
		}

		[Register ("hide", "()V", "GetHideHandler")]
		public virtual unsafe void Hide ()
		{
			// A virtual Java call, so a Java override of hide runs.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("hide.()V", this, null);
		}

		static Delegate GetShowHandler ()
		{
			if (cb_show == null)
				cb_show = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_V (n_Show));
			return cb_show;
		}

		static void n_Show (IntPtr jnienv, IntPtr native__this)
		{
			var panel = global::Java.Lang.Object.GetObject<ClipboardPanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.Show ();
		}

		[Register ("show", "()V", "GetShowHandler")]
		public virtual unsafe void Show ()
		{
			// ClipboardPanel caches its own cb_show, separate from AutoCompletePanel's field of
			// the same name.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("show.()V", this, null);
		}

		static Delegate GetStartClipboardActionHandler ()
		{
			if (cb_startClipboardAction == null)
				cb_startClipboardAction = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_V (n_StartClipboardAction));
			return cb_startClipboardAction;
		}

		static void n_StartClipboardAction (IntPtr jnienv, IntPtr native__this)
		{
			var panel = global::Java.Lang.Object.GetObject<ClipboardPanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.StartClipboardAction ();
		}

		[Register ("startClipboardAction", "()V", "GetStartClipboardActionHandler")]
		public virtual unsafe void StartClipboardAction ()
		{
			// Only forwards to Java; any action state lives in the Java object, not in this peer.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("startClipboardAction.()V", this, null);
		}

		static Delegate GetStopClipboardActionHandler ()
		{
			if (cb_stopClipboardAction == null)
				cb_stopClipboardAction = JNINativeWrapper.CreateDelegate ((Delegate) new _JniMarshal_PP_V (n_StopClipboardAction));
			return cb_stopClipboardAction;
		}

		static void n_StopClipboardAction (IntPtr jnienv, IntPtr native__this)
		{
			var panel = global::Java.Lang.Object.GetObject<ClipboardPanel> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			panel.StopClipboardAction ();
		}

		[Register ("stopClipboardAction", "()V", "GetStopClipboardActionHandler")]
		public virtual unsafe void StopClipboardAction ()
		{
			// The Java side is expected to pair this with startClipboardAction; this method does
			// no checking of its own.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("stopClipboardAction.()V", this, null);
		}
	}
}
