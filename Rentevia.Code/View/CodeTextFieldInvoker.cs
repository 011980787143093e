/*
 * Concrete wrapper that the runtime can instantiate for Java objects typed as the abstract
 * CodeTextField. It only wraps an existing handle and points dispatch at its own peer table, so
 * each inherited member still calls the Java methods.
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
	internal partial class CodeTextFieldInvoker : CodeTextField
	{
		public CodeTextFieldInvoker (global::System.IntPtr handle, global::Android.Runtime.JniHandleOwnership transfer) : base (handle, transfer)
		{
		}

		/// <summary>
		/// Peer table for the same Java class, keyed to CodeTextFieldInvoker so that ThresholdType
		/// reports this concrete type instead of the abstract base.
		/// </summary>
		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/view/CodeTextField", typeof (CodeTextFieldInvoker));

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}
	}
}
