/*
 * Wraps the sealed Java class rentevia/code/Pair, a pair of int values; LexCallback receives lists
 * of these. First and Second read and write the Java fields first and second directly through JNI
 * field access, without running any Java method. SetFirst and SetSecond call the Java setters
 * instead. Every member goes through the static _members table keyed by the JNI class name, so no
 * value is held on the managed side.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {

	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code']/class[@name='Pair']"
	[global::Android.Runtime.Register ("rentevia/code/Pair", DoNotGenerateAcw=true)]
	public sealed class Pair : global::Java.Lang.Object {

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Pair']/field[@name='first']"
		[Register ("first")]
		public int First {
			get {
				return _members.InstanceFields.GetInt32Value ("first.I", this);
			}
			set {
				// Writes the Java field directly; setFirst is not run.
				_members.InstanceFields.SetValue ("first.I", this, value);
			}
		}

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Pair']/field[@name='second']"
		[Register ("second")]
		public int Second {
			get {
				// Like First, each read fetches the live Java int field second.
				return _members.InstanceFields.GetInt32Value ("second.I", this);
			}
			set {
				// Direct field write that bypasses setSecond.
				_members.InstanceFields.SetValue ("second.I", this, value);
			}
		}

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
		/// Wraps an already existing Java Pair; transfer tells whether this peer takes over the
		/// reference.
		/// </summary>
		internal Pair (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		/// <summary>
		/// One table per type, keyed by the JNI class name, through which every field and method
		/// access below goes.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/Pair", typeof (Pair));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='Pair']/constructor[@name='Pair' and count(parameter)=2 and parameter[1][@type='int'] and parameter[2][@type='int']]"
		[Register (".ctor", "(II)V", "")]
		public unsafe Pair (int x, int y) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A handle already present means the Java object exists, so no new one is created.
			if (Handle != IntPtr.Zero)
				return;

			// For Pair(3, 7), __args[0] holds 3 and __args[1] holds 7, and the Java constructor
			// with signature (II)V receives them in that order.
			JniArgumentValue* __args = stackalloc JniArgumentValue [2];
			__args [0] = new JniArgumentValue (x);
			__args [1] = new JniArgumentValue (y);
			JniObjectReference __r = _members.InstanceMethods.StartCreateInstance ("(II)V", GetType (), __args);
			// SetHandle takes over the local reference from StartCreateInstance before
			// FinishCreateInstance runs the constructor.
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("(II)V", this, __args);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Pair']/method[@name='setFirst' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("setFirst", "(I)V", "")]
		public unsafe void SetFirst (int value)
		{
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (value);
			// Nonvirtual call to Pair's setFirst; unlike the First setter, this runs the Java
			// method's code instead of writing the field directly.
			_members.InstanceMethods.InvokeNonvirtualVoidMethod ("setFirst.(I)V", this, __args);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Pair']/method[@name='setSecond' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("setSecond", "(I)V", "")]
		public unsafe void SetSecond (int value)
		{
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (value);
			// Same as SetFirst, but for setSecond; the single int travels in __args[0].
			_members.InstanceMethods.InvokeNonvirtualVoidMethod ("setSecond.(I)V", this, __args);
		}

	}
}
