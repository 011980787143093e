/*
 * Wraps the concrete Java class rentevia.code.view.ColorSchemeLight, a subclass of ColorScheme, so
 * managed code can create one directly or receive one from Java. It adds no members of its own.
 * GetColor, GetTokenColor, SetColor and Colors are inherited from ColorScheme and act on the
 * underlying Java object.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View
{
	[global::Android.Runtime.Register("rentevia/code/view/ColorSchemeLight", DoNotGenerateAcw = true)]
	public class ColorSchemeLight : global::Rentevia.Code.View.ColorScheme {

		/// <summary>
		/// Class handle for ColorSchemeLight from this type's own cache; new hides
		/// ColorScheme.class_ref.
		/// </summary>
		internal static new IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		/// <summary>
		/// Gives the base machinery the ColorSchemeLight cache for this instance's member lookups.
		/// </summary>
		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members; }
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Wraps an existing Java ColorSchemeLight; it is protected so that subclasses can pass it
		/// on.
		/// </summary>
		protected ColorSchemeLight (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/ColorSchemeLight", typeof (ColorSchemeLight));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorSchemeLight']/constructor[@name='ColorSchemeLight' and count(parameter)=0]"
		[Register (".ctor", "()V", "")]
		public unsafe ColorSchemeLight () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Skips creation when a Java object already exists for this instance, just as the
			// ColorScheme constructor does.
			if (Handle != IntPtr.Zero)
				return;

			// With GetType(), a managed subclass of ColorSchemeLight gets an instance of its own
			// Java class. SetHandle binds the peer before FinishCreateInstance runs the
			// no-argument Java constructor.
			var __o = _members.InstanceMethods.StartCreateInstance ("()V", GetType (), null);
			SetHandle (__o.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		}

	}
}
