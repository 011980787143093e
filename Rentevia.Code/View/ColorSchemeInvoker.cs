/*
 * Gives the runtime a concrete managed type for Java objects whose class is ColorScheme or an
 * unbound subclass of it, since the abstract ColorScheme cannot be instantiated to wrap them. It
 * adds no behaviour: calls go through the inherited ColorScheme members, and it only supplies its
 * own member cache.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View
{
	[global::Android.Runtime.Register("rentevia/code/view/ColorScheme", DoNotGenerateAcw = true)]
	internal class ColorSchemeInvoker : ColorScheme {
		/// <summary>
		/// The runtime wraps an existing Java reference through this constructor; it never creates
		/// a Java object.
		/// </summary>
		public ColorSchemeInvoker (IntPtr handle, JniHandleOwnership transfer) : base (handle, transfer) {}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members; }
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Registers the same Java class as ColorScheme, but with this type as the managed peer
		/// type, which ThresholdType then reports.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/ColorScheme", typeof (ColorSchemeInvoker));
	}
}
