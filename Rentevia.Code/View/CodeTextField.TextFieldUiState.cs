/*
 * Wraps the Java nested class CodeTextField$TextFieldUiState, a Parcelable holding a text field's
 * UI state, so managed code can create, parcel and describe it. Each member forwards through the
 * shared _members table to the Java object behind Handle. Calls from Java into an overriding
 * managed subclass come in through the n_ callbacks, which look up the managed peer and call the
 * virtual method. Calls from managed code go the other way, through the JNI invoke helpers.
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
    public abstract partial class CodeTextField
	{
		[global::Android.Runtime.Register ("rentevia/code/view/CodeTextField$TextFieldUiState", DoNotGenerateAcw=true)]
		public partial class TextFieldUiState : global::Java.Lang.Object, global::Android.OS.IParcelable {

			/// <summary>
			/// Reads the static CREATOR field on every access instead of caching it.
			/// TransferLocalRef gives the local reference from the field read to the new wrapper,
			/// which then owns and releases it.
			/// </summary>
			[global::Android.Runtime.Register ("CREATOR")]
			public static global::Android.OS.IParcelableCreator Creator {
				get {
					const string __id = "CREATOR.Landroid/os/Parcelable$Creator;";

					var __v = _members.StaticFields.GetObjectValue (__id);
					return global::Java.Lang.Object.GetObject<global::Android.OS.IParcelableCreator> (__v.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
				}
			}

			/// <summary>
			/// JNI lookup table for this nested class. The class name must match the Register
			/// attribute, where $ separates the outer and nested Java class names.
			/// </summary>
			static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/view/CodeTextField$TextFieldUiState", typeof (TextFieldUiState));

			internal static global::System.IntPtr class_ref {
				get { return _members.JniPeerType.PeerReference.Handle; }
			}

			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
			public override global::Java.Interop.JniPeerMembers JniPeerMembers {
				get { return _members; }
			}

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
			/// The runtime uses this to wrap a Java object that already exists; transfer says
			/// whether the wrapper takes over the given reference.
			/// </summary>
			protected TextFieldUiState (global::System.IntPtr javaReference, global::Android.Runtime.JniHandleOwnership transfer) : base (javaReference, transfer)
			{
			}

			[global::Android.Runtime.Register (".ctor", "(Lrentevia/code/view/CodeTextField;)V", "")]
			public unsafe TextFieldUiState (global::Rentevia.Code.View.CodeTextField textField) : base (global::System.IntPtr.Zero, global::Android.Runtime.JniHandleOwnership.DoNotTransfer)
			{
				const string __id = "(Lrentevia/code/view/CodeTextField;)V";

				// A handle that is already set means Java built this object and is activating its
				// managed peer, so a second Java instance must not be created.
				if (((global::Java.Lang.Object) this).Handle != global::System.IntPtr.Zero)
					return;

				try {
					// One argument slot on the stack holds textField's handle, or a zero handle
					// when textField is null.
					global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [1];
					__args [0] = new global::Java.Interop.JniArgumentValue ((textField == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) textField).Handle);
					// The new Java object's handle must be bound with SetHandle before
					// FinishCreateInstance, which completes construction against this managed
					// object.
					var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
					SetHandle (__r.Handle, global::Android.Runtime.JniHandleOwnership.TransferLocalRef);
					_members.InstanceMethods.FinishCreateInstance (__id, this, __args);
				} finally {
					// Keeps textField reachable until the JNI call has used its handle, so a
					// collection cannot release the Java object partway through the call.
					global::System.GC.KeepAlive (textField);
				}
			}

			/// <summary>
			/// Marshaling delegate built on the first request and reused after that. The Register
			/// attribute on DescribeContents names the handler that returns it, so the runtime can
			/// find it when a subclass overrides the method.
			/// </summary>
			static global::System.Delegate cb_describeContents;
			static global::System.Delegate GetDescribeContentsHandler ()
			{
				if (cb_describeContents == null)
					cb_describeContents = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PP_I (n_DescribeContents));
				return cb_describeContents;
			}

			/// <summary>
			/// Entry point for Java calls to describeContents. DoNotTransfer applies because Java
			/// keeps ownership of the reference, and the call goes through the virtual method so a
			/// managed override runs.
			/// </summary>
			static int n_DescribeContents (global::System.IntPtr jnienv, global::System.IntPtr native__this)
			{
				var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField.TextFieldUiState> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
				return __this.DescribeContents ();
			}

			[global::Android.Runtime.Register ("describeContents", "()I", "GetDescribeContentsHandler")]
			public virtual unsafe int DescribeContents ()
			{
				const string __id = "describeContents.()I";
				// Passes null arguments because describeContents takes no parameters; the int
				// result comes straight back from Java.
				var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
				return __rm;
			}

			static global::System.Delegate cb_writeToParcel_Landroid_os_Parcel_I;
			static global::System.Delegate GetWriteToParcel_Landroid_os_Parcel_IHandler ()
			{
				if (cb_writeToParcel_Landroid_os_Parcel_I == null)
					cb_writeToParcel_Landroid_os_Parcel_I = global::Android.Runtime.JNINativeWrapper.CreateDelegate (new _JniMarshal_PPLI_V (n_WriteToParcel_Landroid_os_Parcel_I));
				return cb_writeToParcel_Landroid_os_Parcel_I;
			}

			/// <summary>
			/// Wraps both the receiver and the parcel without taking ownership, then converts the
			/// raw int flags to the enum before calling the virtual method.
			/// </summary>
			static void n_WriteToParcel_Landroid_os_Parcel_I (global::System.IntPtr jnienv, global::System.IntPtr native__this, global::System.IntPtr native__out, int native_flags)
			{
				var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeTextField.TextFieldUiState> (jnienv, native__this, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
				var @out = global::Java.Lang.Object.GetObject<global::Android.OS.Parcel> (native__out, global::Android.Runtime.JniHandleOwnership.DoNotTransfer);
				var flags = (global::Android.OS.ParcelableWriteFlags) native_flags;
				__this.WriteToParcel (@out, flags);
			}

			[global::Android.Runtime.Register ("writeToParcel", "(Landroid/os/Parcel;I)V", "GetWriteToParcel_Landroid_os_Parcel_IHandler")]
			public virtual unsafe void WriteToParcel (global::Android.OS.Parcel @out, [global::Android.Runtime.GeneratedEnum] global::Android.OS.ParcelableWriteFlags flags)
			{
				const string __id = "writeToParcel.(Landroid/os/Parcel;I)V";
				try {
					// Two slots: the parcel handle (zero for a null parcel) and the flags as their
					// underlying int value.
					global::Java.Interop.JniArgumentValue* __args = stackalloc global::Java.Interop.JniArgumentValue [2];
					__args [0] = new global::Java.Interop.JniArgumentValue ((@out == null) ? global::System.IntPtr.Zero : ((global::Java.Lang.Object) @out).Handle);
					__args [1] = new global::Java.Interop.JniArgumentValue ((int) flags);
					_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
				} finally {
					// Only the parcel needs KeepAlive, since the flags are a plain value.
					global::System.GC.KeepAlive (@out);
				}
			}
		}
	}
}
