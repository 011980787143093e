/*
 * Wraps the existing Java class rentevia/code/TextBufferCache so managed code can call its line
 * and char-offset lookups and updates over JNI, and so Java can call back into managed overrides.
 * Each outgoing call packs its int arguments into a stack-allocated JniArgumentValue array. It
 * then invokes the Java method by its name-and-signature key through the shared _members table.
 * Each of the three virtual methods has a cached delegate field, a handler getter named in its
 * Register attribute, and an n_ function. Java reaches a managed override along that path: the n_
 * function resolves the managed peer for the incoming handle and calls the virtual method.
 */
using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {
	/// <summary>
	/// The Java class rentevia/code/TextBufferCache already exists, so DoNotGenerateAcw stops a
	/// second Java type from being emitted for this wrapper.
	/// </summary>
	[global::Android.Runtime.Register ("rentevia/code/TextBufferCache", DoNotGenerateAcw=true)]
	public class TextBufferCache : global::Java.Lang.Object {
		/// <summary>
		/// Caches the JNI class and method lookups for rentevia/code/TextBufferCache; class_ref,
		/// ThresholdClass, ThresholdType and every call below read from this one static instance.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/TextBufferCache", typeof (TextBufferCache));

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
		/// The runtime uses this constructor to wrap a Java object that already exists; transfer
		/// says whether this wrapper takes over the given reference.
		/// </summary>
		protected TextBufferCache (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static Delegate cb_getNearestCharOffset_I;
#pragma warning disable 0169
		/// <summary>
		/// The marshalling delegate is created on the first request and cached in
		/// cb_getNearestCharOffset_I, so later registrations reuse the same delegate.
		/// </summary>
		static Delegate GetGetNearestCharOffset_IHandler ()
		{
			if (cb_getNearestCharOffset_I == null)
				cb_getNearestCharOffset_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_L) n_GetNearestCharOffset_I);
			return cb_getNearestCharOffset_I;
		}

		static IntPtr n_GetNearestCharOffset_I (IntPtr jnienv, IntPtr native__this, int charOffset)
		{
			// DoNotTransfer because native__this is borrowed from the Java caller, so the managed
			// wrapper must not release it.
			global::Rentevia.Code.TextBufferCache __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.TextBufferCache> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// ToLocalJniHandle turns the managed Pair result into a local reference that is handed
			// back to the Java caller.
			return JNIEnv.ToLocalJniHandle (__this.GetNearestCharOffset (charOffset));
		}
#pragma warning restore 0169

		static Delegate cb_getNearestLine_I;
#pragma warning disable 0169
		static Delegate GetGetNearestLine_IHandler ()
		{
			if (cb_getNearestLine_I == null)
				cb_getNearestLine_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_L) n_GetNearestLine_I);
			return cb_getNearestLine_I;
		}

		static IntPtr n_GetNearestLine_I (IntPtr jnienv, IntPtr native__this, int lineIndex)
		{
			global::Rentevia.Code.TextBufferCache __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.TextBufferCache> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return JNIEnv.ToLocalJniHandle (__this.GetNearestLine (lineIndex));
		}
#pragma warning restore 0169

		static Delegate cb_updateEntry_II;
#pragma warning disable 0169
		static Delegate GetUpdateEntry_IIHandler ()
		{
			if (cb_updateEntry_II == null)
				cb_updateEntry_II = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPII_V) n_UpdateEntry_II);
			return cb_updateEntry_II;
		}

		static void n_UpdateEntry_II (IntPtr jnienv, IntPtr native__this, int lineIndex, int charOffset)
		{
			global::Rentevia.Code.TextBufferCache __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.TextBufferCache> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.UpdateEntry (lineIndex, charOffset);
		}
#pragma warning restore 0169

		[Register ("getNearestCharOffset", "(I)Lrentevia/code/Pair;", "GetGetNearestCharOffset_IHandler")]
		public virtual unsafe global::Rentevia.Code.Pair? GetNearestCharOffset (int charOffset)
		{
			var __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			// TransferLocalRef gives the returned wrapper ownership of the local reference
			// produced by the Java call, so no separate delete is needed; the result is nullable
			// because the Java method may return null.
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Pair> (_members.InstanceMethods.InvokeVirtualObjectMethod ("getNearestCharOffset.(I)Lrentevia/code/Pair;", this, __args).Handle, JniHandleOwnership.TransferLocalRef);
		}

		[Register ("getNearestLine", "(I)Lrentevia/code/Pair;", "GetGetNearestLine_IHandler")]
		public virtual unsafe global::Rentevia.Code.Pair? GetNearestLine (int lineIndex)
		{
			var __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (lineIndex);
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Pair> (_members.InstanceMethods.InvokeVirtualObjectMethod ("getNearestLine.(I)Lrentevia/code/Pair;", this, __args).Handle, JniHandleOwnership.TransferLocalRef);
		}

		/// <summary>
		/// The connector is empty, so no Java-to-managed callback exists for this method. The call
		/// below is non-virtual, so a managed call reaches the rentevia/code/TextBufferCache
		/// implementation rather than an override.
		/// </summary>
		[Register ("invalidateCache", "(I)V", "")]
		protected unsafe void InvalidateCache (int fromCharOffset)
		{
			var __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (fromCharOffset);
			_members.InstanceMethods.InvokeNonvirtualVoidMethod ("invalidateCache.(I)V", this, __args);
		}

		[Register ("updateEntry", "(II)V", "GetUpdateEntry_IIHandler")]
		public virtual unsafe void UpdateEntry (int lineIndex, int charOffset)
		{
			// Slot order must match the (II)V signature: lineIndex first, then charOffset.
			var __args = stackalloc JniArgumentValue [2];
			__args [0] = new JniArgumentValue (lineIndex);
			__args [1] = new JniArgumentValue (charOffset);
			_members.InstanceMethods.InvokeVirtualVoidMethod ("updateEntry.(II)V", this, __args);
		}

		[Register (".ctor", "()V", "")]
		public unsafe TextBufferCache () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A nonzero Handle means the runtime already attached a Java object to this peer, so
			// no second Java object is created.
			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			// The runtime type is passed so a managed subclass is created as its own Java type.
			// SetHandle binds the new local reference to this wrapper before FinishCreateInstance
			// completes construction.
			var __r = _members.InstanceMethods.StartCreateInstance ("()V", ((object) this).GetType (), null);
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		}

	}
}
