/*
 * Wraps the Java class rentevia/code/UndoStack, which is built over a TextBuffer, so managed code
 * can record insert and delete edits, group them in batch edits, and step undo and redo. Outgoing
 * calls go through the shared _members table by name-and-signature key, with stack-allocated
 * arrays carrying start, length and a long time value. Seven virtual members each have a cached
 * delegate, a handler getter and an n_ function: IsBatchEdit, BeginBatchEdit, CaptureDelete,
 * CaptureInsert, EndBatchEdit, Redo and Undo. These let Java invoke a managed override. CanRedo
 * and CanUndo have no callback path and are called non-virtually.
 */
using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {
	[global::Android.Runtime.Register ("rentevia/code/UndoStack", DoNotGenerateAcw=true)]
	public class UndoStack : global::Java.Lang.Object {
		/// <summary>
		/// The single static JNI lookup cache used by every call and by the class_ref and Threshold
		/// properties below.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/UndoStack", typeof (UndoStack));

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

		/// <summary>
		/// Used by the runtime to wrap an existing Java UndoStack; transfer decides whether this
		/// wrapper owns the reference.
		/// </summary>
		protected UndoStack (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static Delegate cb_isBatchEdit;
#pragma warning disable 0169
		/// <summary>
		/// Creates the delegate lazily and caches it. The handler name in the Register attribute on
		/// the IsBatchEdit getter points to this method.
		/// </summary>
		static Delegate GetIsBatchEditHandler ()
		{
			if (cb_isBatchEdit == null)
				cb_isBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsBatchEdit);
			return cb_isBatchEdit;
		}

		static bool n_IsBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			// Resolves the managed peer without taking ownership of the borrowed reference, then
			// reads the virtual property so a managed subclass override runs.
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.IsBatchEdit;
		}
#pragma warning restore 0169

		static Delegate cb_beginBatchEdit;
#pragma warning disable 0169
		static Delegate GetBeginBatchEditHandler ()
		{
			if (cb_beginBatchEdit == null)
				cb_beginBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_BeginBatchEdit);
			return cb_beginBatchEdit;
		}

		static void n_BeginBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.BeginBatchEdit ();
		}
#pragma warning restore 0169

		static Delegate cb_captureDelete_IIJ;
#pragma warning disable 0169
		static Delegate GetCaptureDelete_IIJHandler ()
		{
			if (cb_captureDelete_IIJ == null)
				cb_captureDelete_IIJ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIIJ_V) n_CaptureDelete_IIJ);
			return cb_captureDelete_IIJ;
		}

		/// <summary>
		/// time arrives as a Java long (the J in IIJ) and is passed on unchanged together with
		/// start and length.
		/// </summary>
		static void n_CaptureDelete_IIJ (IntPtr jnienv, IntPtr native__this, int start, int length, long time)
		{
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.CaptureDelete (start, length, time);
		}
#pragma warning restore 0169

		static Delegate cb_captureInsert_IIJ;
#pragma warning disable 0169
		static Delegate GetCaptureInsert_IIJHandler ()
		{
			if (cb_captureInsert_IIJ == null)
				cb_captureInsert_IIJ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIIJ_V) n_CaptureInsert_IIJ);
			return cb_captureInsert_IIJ;
		}

		static void n_CaptureInsert_IIJ (IntPtr jnienv, IntPtr native__this, int start, int length, long time)
		{
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.CaptureInsert (start, length, time);
		}
#pragma warning restore 0169

		static Delegate cb_endBatchEdit;
#pragma warning disable 0169
		static Delegate GetEndBatchEditHandler ()
		{
			if (cb_endBatchEdit == null)
				cb_endBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_EndBatchEdit);
			return cb_endBatchEdit;
		}

		static void n_EndBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.EndBatchEdit ();
		}
#pragma warning restore 0169

		static Delegate cb_redo;
#pragma warning disable 0169
		static Delegate GetRedoHandler ()
		{
			if (cb_redo == null)
				cb_redo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_Redo);
			return cb_redo;
		}

		/// <summary>
		/// The int returned by the managed Redo goes straight back to Java as the method result.
		/// </summary>
		static int n_Redo (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Redo ();
		}
#pragma warning restore 0169

		static Delegate cb_undo;
#pragma warning disable 0169
		static Delegate GetUndoHandler ()
		{
			if (cb_undo == null)
				cb_undo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_Undo);
			return cb_undo;
		}

		static int n_Undo (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.UndoStack __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.UndoStack> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Undo ();
		}
#pragma warning restore 0169

		/// <summary>
		/// Only a getter is bound; the Register attribute sits on the getter because the Java
		/// isBatchEdit method maps to this read-only property.
		/// </summary>
		public virtual unsafe bool IsBatchEdit {
			[Register ("isBatchEdit", "()Z", "GetIsBatchEditHandler")]
			get {
				// A null argument pointer is passed because the ()Z method takes no parameters.
				return _members.InstanceMethods.InvokeVirtualBooleanMethod ("isBatchEdit.()Z", this, null);
			}
		}

		[Register ("beginBatchEdit", "()V", "GetBeginBatchEditHandler")]
		public virtual unsafe void BeginBatchEdit ()
		{
			_members.InstanceMethods.InvokeVirtualVoidMethod ("beginBatchEdit.()V", this, null);
		}

		[Register ("canRedo", "()Z", "")]
		public unsafe bool CanRedo ()
		{
			// A non-virtual invoke runs UndoStack's own canRedo, even when the Java object is a
			// subclass that overrides it.
			return _members.InstanceMethods.InvokeNonvirtualBooleanMethod ("canRedo.()Z", this, null);
		}

		[Register ("canUndo", "()Z", "")]
		public unsafe bool CanUndo ()
		{
			return _members.InstanceMethods.InvokeNonvirtualBooleanMethod ("canUndo.()Z", this, null);
		}

		[Register ("captureDelete", "(IIJ)V", "GetCaptureDelete_IIJHandler")]
		public virtual unsafe void CaptureDelete (int start, int length, long time)
		{
			// The slot order start, length, time matches (IIJ)V; CaptureInsert below uses the same
			// layout.
			var __args = stackalloc JniArgumentValue [3];
			__args [0] = new JniArgumentValue (start);
			__args [1] = new JniArgumentValue (length);
			__args [2] = new JniArgumentValue (time);
			_members.InstanceMethods.InvokeVirtualVoidMethod ("captureDelete.(IIJ)V", this, __args);
		}

		[Register ("captureInsert", "(IIJ)V", "GetCaptureInsert_IIJHandler")]
		public virtual unsafe void CaptureInsert (int start, int length, long time)
		{
			var __args = stackalloc JniArgumentValue [3];
			__args [0] = new JniArgumentValue (start);
			__args [1] = new JniArgumentValue (length);
			__args [2] = new JniArgumentValue (time);
			_members.InstanceMethods.InvokeVirtualVoidMethod ("captureInsert.(IIJ)V", this, __args);
		}

		[Register ("endBatchEdit", "()V", "GetEndBatchEditHandler")]
		public virtual unsafe void EndBatchEdit ()
		{
			_members.InstanceMethods.InvokeVirtualVoidMethod ("endBatchEdit.()V", this, null);
		}

		[Register ("redo", "()I", "GetRedoHandler")]
		public virtual unsafe int Redo ()
		{
			// A virtual invoke means a Java override of redo runs, including one that routes back
			// to a managed override through n_Redo. The returned int is whatever the Java method
			// produces.
			return _members.InstanceMethods.InvokeVirtualInt32Method ("redo.()I", this, null);
		}

		[Register ("undo", "()I", "GetUndoHandler")]
		public virtual unsafe int Undo ()
		{
			return _members.InstanceMethods.InvokeVirtualInt32Method ("undo.()I", this, null);
		}

		[Register (".ctor", "(Lrentevia/code/TextBuffer;)V", "")]
		public unsafe UndoStack (global::Rentevia.Code.TextBuffer? buf) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Skip creation when a Java object is already attached, as when the runtime builds
			// this peer for an existing instance.
			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			try {
				var __args = stackalloc JniArgumentValue [1];
				// A null buf becomes a zero JNI handle, which Java receives as null; a non-null
				// buf passes its existing Java handle.
				__args [0] = new JniArgumentValue ((buf == null) ? IntPtr.Zero : ((global::Java.Lang.Object) buf).Handle);
				// The runtime type is passed so a managed subclass maps to its own Java type.
				// SetHandle binds the result before FinishCreateInstance runs the TextBuffer
				// constructor.
				var __r = _members.InstanceMethods.StartCreateInstance ("(Lrentevia/code/TextBuffer;)V", ((object) this).GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Lrentevia/code/TextBuffer;)V", this, __args);
			} finally {
				// KeepAlive keeps buf reachable until the Java constructor has returned, so the
				// handle read from it above cannot be released by a finalizer during the call.
				global::System.GC.KeepAlive (buf);
			}
		}

	}
}
