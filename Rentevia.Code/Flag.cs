/*
 * Wraps the Java class rentevia/code/Flag as a managed peer. Every member resolves through the
 * static _members table, which is keyed by that JNI class name. The constructor creates the Java
 * object and attaches its handle. IsSet, Set and Clear then forward to Java methods on that same
 * object, so the flag's state lives only on the Java side and nothing is cached here.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {

	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code']/class[@name='Flag']"
	[global::Android.Runtime.Register ("rentevia/code/Flag", DoNotGenerateAcw=true)]
	public class Flag : global::Java.Lang.Object {
		/// <summary>
		/// Handle of the Java class object, taken from the per-type _members table rather than
		/// looked up again on each access.
		/// </summary>
		internal static new IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Wraps an already existing Java Flag; transfer tells whether this peer takes over the
		/// reference it is given.
		/// </summary>
		protected Flag (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/Flag", typeof (Flag));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='Flag']/constructor[@name='Flag' and count(parameter)=0]"
		[Register (".ctor", "()V", "")]
		public unsafe Flag () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A handle already present means the Java object exists and this peer is being
			// attached to it, so creating another would duplicate it.
			if (Handle != IntPtr.Zero)
				return;

			// GetType() rather than typeof(Flag) lets a managed subclass create its own Java type.
			// SetHandle takes ownership of the returned local reference before
			// FinishCreateInstance runs the ()V constructor.
			JniObjectReference __r = _members.InstanceMethods.StartCreateInstance ("()V", GetType (), null);
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Flag']/method[@name='isSet' and count(parameter)=0]"
		public unsafe bool IsSet {
			[Register ("isSet", "()Z", "")]
			get {
				// The call is nonvirtual, so Flag's own isSet runs even on a Java subclass; Z in
				// the signature marks the boolean result.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod ("isSet.()Z", this, null);
			}
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Flag']/method[@name='clear' and count(parameter)=0]"
		[Register ("clear", "()V", "")]
		public unsafe void Clear ()
		{
			// Nonvirtual like IsSet; V in the signature marks a void return.
			_members.InstanceMethods.InvokeNonvirtualVoidMethod ("clear.()V", this, null);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Flag']/method[@name='set' and count(parameter)=0]"
		[Register ("set", "()V", "")]
		public unsafe void Set ()
		{
			_members.InstanceMethods.InvokeNonvirtualVoidMethod ("set.()V", this, null);
		}

	}
}
