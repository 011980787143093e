/*
 * Exposes the abstract Java view rentevia/code/view/CodeTextField, a FreeScrollingTextField
 * subclass, to managed code. The constructors create the matching Java object. The getters and
 * methods for the document provider, UI state, formatting, state restore and language forward to
 * Java through the _members table. For each overridable member, a lazily cached delegate and an n_
 * callback let Java call back into a managed override; the Register attribute on that member names
 * the handler that supplies the delegate. UiState returns a TextFieldUiState, and RestoreUiState
 * accepts any Parcelable.
 */
using Android.Runtime;
using Android.Content;
using Android.Util;
using System;
using Java.Interop;
using Android.OS;
using Android.Graphics;
using Android.Views;
using Android.Views.InputMethods;
using Java.Lang;
using Exception = System.Exception;
using Rentevia.Code.Language;

namespace Rentevia.Code.View
{
    [global::Android.Runtime.Register ("rentevia/code/view/CodeTextField", DoNotGenerateAcw=true)]
    public abstract partial class CodeTextField : FreeScrollingTextField
    {
        /// <summary>
        /// Managed peer of the Java class rentevia/code/view/CodeTextField. Every JNI lookup in
        /// this class goes through these members, so the class name here must match the Register
        /// attribute above. If they differ, method IDs resolve against the wrong class.
        /// </summary>
        static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/view/CodeTextField", typeof (CodeTextField));

        /// <summary>
        /// Raw JNI class reference for this Java class, taken from the peer table.
        /// </summary>
        internal static global::System.IntPtr class_ref {
            get { return _members.JniPeerType.PeerReference.Handle; }
        }

        /// <summary>
        /// Returns this class's own table, so the inherited Java.Lang.Object machinery resolves
        /// method IDs against CodeTextField.
        /// </summary>
        [global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
        public override global::Java.Interop.JniPeerMembers JniPeerMembers {
            get { return _members; }
        }

        /// <summary>
        /// This property and ThresholdType report the Java class and managed type that this wrapper
        /// binds.
        /// </summary>
        [global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
        protected override global::System.IntPtr ThresholdClass {
            get { return _members.JniPeerType.PeerReference.Handle; }
        }

        [global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
        protected override global::System.Type ThresholdType {
            get { return _members.ManagedPeerType; }
        }

        /// <summary>
        /// Wraps an existing Java instance. CodeTextFieldInvoker reaches the base class through
        /// this constructor, because this abstract class cannot be instantiated directly.
        /// </summary>
        protected CodeTextField (global::System.IntPtr javaReference, global::Android.Runtime.JniHandleOwnership transfer) : base (javaReference, transfer)
        {
        }

        /// <summary>
        /// Creates the Java view from a context only.
        /// </summary>
        [global::Android.Runtime.Register (".ctor", "(Landroid/content/Context;)V", "")]
        public unsafe CodeTextField (global::Android.Content.Context context) : base (global::System.IntPtr.Zero, global::Android.Runtime.JniHandleOwnership.DoNotTransfer)
        {
            const string __id = "(Landroid/content/Context;)V";

            // A nonzero handle means Java already built this object and is activating its managed
            // peer, so no second Java object is created.
            if (((global::Java.Lang.Object) this).Handle != global::System.IntPtr.Zero)
                return;

            try {
                global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [1];
                // A null context is passed to Java as a zero handle.
                __args [0] = new global::Java.Interop.JniArgumentValue ((context == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
                // SetHandle must run between StartCreateInstance and FinishCreateInstance, because
                // FinishCreateInstance completes construction against this bound object.
                var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
                SetHandle (__r.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
                _members.InstanceMethods.FinishCreateInstance (__id, this, __args);
            } finally {
                // Keeps the context reachable until the JNI call is finished with its handle.
                global::System.GC.KeepAlive (context);
            }
        }

        /// <summary>
        /// The Android layout-inflation form of the constructor: attrs carries XML attributes and
        /// may be null, in which case it is passed as a zero handle.
        /// </summary>
        [global::Android.Runtime.Register (".ctor", "(Landroid/content/Context;Landroid/util/AttributeSet;)V", "")]
        public unsafe CodeTextField (global::Android.Content.Context context, global::Android.Util.IAttributeSet attrs) : base (global::System.IntPtr.Zero, global::Android.Runtime.JniHandleOwnership.DoNotTransfer)
        {
            const string __id = "(Landroid/content/Context;Landroid/util/AttributeSet;)V";

            if (((global::Java.Lang.Object) this).Handle != global::System.IntPtr.Zero)
                return;

            try {
                global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [2];
                __args [0] = new global::Java.Interop.JniArgumentValue ((context == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
                __args [1] = new global::Java.Interop.JniArgumentValue ((attrs == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) attrs).Handle);
                var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
                SetHandle (__r.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
                _members.InstanceMethods.FinishCreateInstance (__id, this, __args);
            } finally {
                global::System.GC.KeepAlive (context);
                // Both reference arguments are kept alive, so neither can be released while Java
                // is still reading it.
                global::System.GC.KeepAlive (attrs);
            }
        }

        /// <summary>
        /// Adds defStyle, which is passed to Java as a plain int in the third slot.
        /// </summary>
        [global::Android.Runtime.Register (".ctor", "(Landroid/content/Context;Landroid/util/AttributeSet;I)V", "")]
        public unsafe CodeTextField (global::Android.Content.Context context, global::Android.Util.IAttributeSet attrs, int defStyle) : base (global::System.IntPtr.Zero, global::Android.Runtime.JniHandleOwnership.DoNotTransfer)
        {
            const string __id = "(Landroid/content/Context;Landroid/util/AttributeSet;I)V";

            if (((global::Java.Lang.Object) this).Handle != global::System.IntPtr.Zero)
                return;

            try {
                global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [3];
                __args [0] = new global::Java.Interop.JniArgumentValue ((context == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
                __args [1] = new global::Java.Interop.JniArgumentValue ((attrs == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) attrs).Handle);
                __args [2] = new global::Java.Interop.JniArgumentValue (defStyle);
                var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
                SetHandle (__r.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
                _members.InstanceMethods.FinishCreateInstance (__id, this, __args);
            } finally {
                // defStyle is a value type, so only context and attrs need KeepAlive.
                global::System.GC.KeepAlive (context);
                global::System.GC.KeepAlive (attrs);
            }
        }

        /// <summary>
        /// The delegate is created once, on the first request, and then reused.
        /// GetGetDocumentProviderHandler is the handler named on the DocumentProvider getter.
        /// </summary>
        static global::System.Delegate cb_getDocumentProvider;
        static global::System.Delegate GetGetDocumentProviderHandler ()
        {
            if (cb_getDocumentProvider == null)
                cb_getDocumentProvider = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PP_L (n_GetDocumentProvider));
            return cb_getDocumentProvider;
        }

        /// <summary>
        /// Java calls this when getDocumentProvider is overridden in managed code. The managed
        /// result goes back as a new local JNI reference, which the Java caller then owns.
        /// </summary>
        static global::System.IntPtr n_GetDocumentProvider (global::System.IntPtr jnienv, global::System.IntPtr native__this)
        {
            var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            return global::Android.Runtime.JNIEnv.ToLocalJniHandle (__this.DocumentProvider);
        }

        public virtual unsafe global::Rentevia.Code.DocumentProvider DocumentProvider {
            [global::Android.Runtime.Register ("getDocumentProvider", "()Lrentevia/code/DocumentProvider;", "GetGetDocumentProviderHandler")]
            get {
                const string __id = "getDocumentProvider.()Lrentevia/code/DocumentProvider;";
                // Takes no arguments. The returned local reference goes to the wrapper through
                // TransferLocalRef, so it is released along with the wrapper and not here.
                var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (__rm.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
            }
        }

        static global::System.Delegate cb_getUiState;
        static global::System.Delegate GetGetUiStateHandler ()
        {
            if (cb_getUiState == null)
                cb_getUiState = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PP_L (n_GetUiState));
            return cb_getUiState;
        }

        /// <summary>
        /// Same pattern as the document-provider callback, applied to the UI state object returned
        /// by an override.
        /// </summary>
        static global::System.IntPtr n_GetUiState (global::System.IntPtr jnienv, global::System.IntPtr native__this)
        {
            var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            return global::Android.Runtime.JNIEnv.ToLocalJniHandle (__this.UiState);
        }

        public virtual unsafe global::Rentevia.Code.View.CodeTextField.TextFieldUiState UiState {
            [global::Android.Runtime.Register ("getUiState", "()Lrentevia/code/view/CodeTextField$TextFieldUiState;", "GetGetUiStateHandler")]
            get {
                const string __id = "getUiState.()Lrentevia/code/view/CodeTextField$TextFieldUiState;";
                var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
                // Wraps the returned Java state as a TextFieldUiState and takes ownership of its
                // local reference. As a Parcelable, the result can later be passed to
                // RestoreUiState.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField.TextFieldUiState> (__rm.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
            }
        }

        static global::System.Delegate cb_format;
        static global::System.Delegate GetFormatHandler ()
        {
            if (cb_format == null)
                cb_format = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PP_V (n_Format));
            return cb_format;
        }

        /// <summary>
        /// Called from Java when Format is overridden in managed code; there are no arguments to
        /// marshal.
        /// </summary>
        static void n_Format (global::System.IntPtr jnienv, global::System.IntPtr native__this)
        {
            var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            __this.Format ();
        }

        [global::Android.Runtime.Register ("format", "()V", "GetFormatHandler")]
        public virtual unsafe void Format ()
        {
            const string __id = "format.()V";
            // Calls the Java format method on this view, with no arguments and no result.
            _members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
        }

        static global::System.Delegate cb_restoreUiState_Landroid_os_Parcelable_;
        static global::System.Delegate GetRestoreUiState_Landroid_os_Parcelable_Handler ()
        {
            if (cb_restoreUiState_Landroid_os_Parcelable_ == null)
                cb_restoreUiState_Landroid_os_Parcelable_ = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PPL_V (n_RestoreUiState_Landroid_os_Parcelable_));
            return cb_restoreUiState_Landroid_os_Parcelable_;
        }

        /// <summary>
        /// Turns the raw state handle into an IParcelable wrapper without taking over its
        /// reference, then calls the virtual RestoreUiState.
        /// </summary>
        static void n_RestoreUiState_Landroid_os_Parcelable_ (global::System.IntPtr jnienv, global::System.IntPtr native__this, global::System.IntPtr native_state)
        {
            var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            var state = (global::Android.OS.IParcelable) global::Java.Lang.Object.GetObject<global::Android.OS.IParcelable> (native_state, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            __this.RestoreUiState (state);
        }

        [global::Android.Runtime.Register ("restoreUiState", "(Landroid/os/Parcelable;)V", "GetRestoreUiState_Landroid_os_Parcelable_Handler")]
        public virtual unsafe void RestoreUiState (global::Android.OS.IParcelable state)
        {
            const string __id = "restoreUiState.(Landroid/os/Parcelable;)V";
            try {
                global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [1];
                // A null state is passed to Java as a zero handle.
                __args [0] = new global::Java.Interop.JniArgumentValue ((state == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) state).Handle);
                _members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
            } finally {
                // Keeps state alive until the Java call has used its handle.
                global::System.GC.KeepAlive (state);
            }
        }

        static global::System.Delegate cb_setLanguage_Lrentevia_code_language_Language_;
        static global::System.Delegate GetSetLanguage_Lrentevia_code_language_Language_Handler ()
        {
            if (cb_setLanguage_Lrentevia_code_language_Language_ == null)
                cb_setLanguage_Lrentevia_code_language_Language_ = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PPL_V (n_SetLanguage_Lrentevia_code_language_Language_));
            return cb_setLanguage_Lrentevia_code_language_Language_;
        }

        /// <summary>
        /// Wraps the incoming language object without owning its reference, then calls the managed
        /// SetLanguage.
        /// </summary>
        static void n_SetLanguage_Lrentevia_code_language_Language_ (global::System.IntPtr jnienv, global::System.IntPtr native__this, global::System.IntPtr native_lan)
        {
            var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            var lan = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (native_lan, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
            __this.SetLanguage (lan);
        }

        [global::Android.Runtime.Register ("setLanguage", "(Lrentevia/code/language/Language;)V", "GetSetLanguage_Lrentevia_code_language_Language_Handler")]
        public virtual unsafe void SetLanguage (global::Rentevia.Code.Language.Language lan)
        {
            const string __id = "setLanguage.(Lrentevia/code/language/Language;)V";
            try {
                global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [1];
                // A null language is passed to Java as a zero handle.
                __args [0] = new global::Java.Interop.JniArgumentValue ((lan == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) lan).Handle);
                _members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
            } finally {
                // Keeps the language object alive for the duration of the JNI call.
                global::System.GC.KeepAlive (lan);
            }
        }
    }
}
