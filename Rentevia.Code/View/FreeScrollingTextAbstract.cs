/*
 * Wraps the abstract Java view class rentevia.code.view.FreeScrollingTextAbstract, an Android View
 * also declared as ITextFieldMetrics, with two abstract members, GetAdvance and RowWidth. Managed
 * code subclasses it and implements those members. When Java calls getAdvance or getRowWidth on
 * such an object, the runtime uses the connectors named in the Register attributes to route the
 * call through n_GetAdvance_C or n_GetRowWidth to the managed implementation. The three public
 * constructors mirror the standard Android View constructors and create the Java object, while the
 * protected handle constructor wraps one that already exists. PickerSets reads and writes a
 * SparseArray in a Java static field.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View
{
	[global::Android.Runtime.Register("rentevia/code/view/FreeScrollingTextAbstract", DoNotGenerateAcw = true)]
	public abstract class FreeScrollingTextAbstract : global::Android.Views.View, global::Rentevia.Code.Document.ITextFieldMetrics {

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/field[@name='PICKER_SETS']"
		[Register ("PICKER_SETS")]
		protected static global::Android.Util.SparseArray PickerSets {
			// Each get reads the Java static field afresh, so every instance shares one
			// SparseArray; ownership of the local reference passes to the wrapper.
			get {
				return global::Java.Lang.Object.GetObject<global::Android.Util.SparseArray> (_members.StaticFields.GetObjectValue ("PICKER_SETS.Landroid/util/SparseArray;").Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				// Converts value to a local reference, stores it in the static field and releases
				// the local reference in finally, even if SetValue throws; the field keeps its own
				// reference.
				var __v = JNIEnv.ToLocalJniHandle (value);
				try {
					_members.StaticFields.SetValue ("PICKER_SETS.Landroid/util/SparseArray;", new JniObjectReference (__v));
				} finally {
					JNIEnv.DeleteLocalRef (__v);
				}
			}
		}

		/// <summary>
		/// Cached connector delegates for the two abstract members, null until the runtime first
		/// asks for them.
		/// </summary>
		static Delegate cb_getAdvance_C;

		static Delegate cb_getRowWidth;

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/method[@name='getAdvance' and count(parameter)=1 and parameter[1][@type='char']]"
		[Register ("getAdvance", "(C)I", "GetGetAdvance_CHandler")]
		public abstract int GetAdvance (char p0);

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/method[@name='getRowWidth' and count(parameter)=0]"
		public abstract int RowWidth {
			// The Register attribute sits on the getter because Java's getRowWidth maps to this
			// property's get accessor; the connector it names is GetGetRowWidthHandler.
			[Register ("getRowWidth", "()I", "GetGetRowWidthHandler")]
			get;
		}

		internal static new IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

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
		/// Wraps an existing Java view; FreeScrollingTextAbstractInvoker's constructor also passes
		/// through to this one.
		/// </summary>
		protected FreeScrollingTextAbstract (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		/// <summary>
		/// Cache of class, field and method IDs for this Java class, keyed by the signature strings
		/// used here.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/FreeScrollingTextAbstract", typeof (FreeScrollingTextAbstract));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/constructor[@name='FreeScrollingTextAbstract' and count(parameter)=1 and parameter[1][@type='android.content.Context']]"
		[Register (".ctor", "(Landroid/content/Context;)V", "")]
		public unsafe FreeScrollingTextAbstract (global::Android.Content.Context? context) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Returns early when the Java view already exists, for example when Java created it
			// first and this managed peer is being attached.
			if (Handle != IntPtr.Zero)
				return;

			try {
				var __args = stackalloc JniArgumentValue [1];
				// A null context becomes a zero handle, so Java receives null.
				__args [0] = new JniArgumentValue ((context == null) ? IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
				// GetType() makes a managed subclass get an instance of its own Java class.
				// SetHandle binds the handle before FinishCreateInstance, so overridden methods
				// such as GetAdvance can be reached if the Java constructor calls them.
				var __o = _members.InstanceMethods.StartCreateInstance ("(Landroid/content/Context;)V", GetType (), __args);
				SetHandle (__o.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Landroid/content/Context;)V", this, __args);
			} finally {
				// Keeps context alive until the Java constructor has finished with the handle
				// taken from it.
				global::System.GC.KeepAlive (context);
			}
		}

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/constructor[@name='FreeScrollingTextAbstract' and count(parameter)=2 and parameter[1][@type='android.content.Context'] and parameter[2][@type='android.util.AttributeSet']]"
		[Register (".ctor", "(Landroid/content/Context;Landroid/util/AttributeSet;)V", "")]
		public unsafe FreeScrollingTextAbstract (global::Android.Content.Context? context, global::Android.Util.IAttributeSet? attrs) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			if (Handle != IntPtr.Zero)
				return;

			try {
				var __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue ((context == null) ? IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
				// The Java signature is (Context, AttributeSet), so slots 0 and 1 must be filled
				// in that order. Android uses this form when it inflates a view from layout XML.
				__args [1] = new JniArgumentValue ((attrs == null) ? IntPtr.Zero : ((global::Java.Lang.Object) attrs).Handle);
				var __o = _members.InstanceMethods.StartCreateInstance ("(Landroid/content/Context;Landroid/util/AttributeSet;)V", GetType (), __args);
				SetHandle (__o.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Landroid/content/Context;Landroid/util/AttributeSet;)V", this, __args);
			} finally {
				global::System.GC.KeepAlive (context);
				global::System.GC.KeepAlive (attrs);
			}
		}

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/constructor[@name='FreeScrollingTextAbstract' and count(parameter)=3 and parameter[1][@type='android.content.Context'] and parameter[2][@type='android.util.AttributeSet'] and parameter[3][@type='int']]"
		[Register (".ctor", "(Landroid/content/Context;Landroid/util/AttributeSet;I)V", "")]
		public unsafe FreeScrollingTextAbstract (global::Android.Content.Context? context, global::Android.Util.IAttributeSet? attrs, int defStyle) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			if (Handle != IntPtr.Zero)
				return;

			try {
				var __args = stackalloc JniArgumentValue [3];
				__args [0] = new JniArgumentValue ((context == null) ? IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
				__args [1] = new JniArgumentValue ((attrs == null) ? IntPtr.Zero : ((global::Java.Lang.Object) attrs).Handle);
				// defStyle goes in the third slot; its meaning is defined by the Java constructor.
				__args [2] = new JniArgumentValue (defStyle);
				var __o = _members.InstanceMethods.StartCreateInstance ("(Landroid/content/Context;Landroid/util/AttributeSet;I)V", GetType (), __args);
				SetHandle (__o.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Landroid/content/Context;Landroid/util/AttributeSet;I)V", this, __args);
			} finally {
				// defStyle is a plain int, so only context and attrs need keeping alive.
				global::System.GC.KeepAlive (context);
				global::System.GC.KeepAlive (attrs);
			}
		}

#pragma warning disable CS0169
		/// <summary>
		/// Connector for getAdvance. It creates on first request, and then reuses, the delegate the
		/// runtime binds to the Java native method.
		/// </summary>
		static Delegate GetGetAdvance_CHandler ()
		{
            if (cb_getAdvance_C == null)
                cb_getAdvance_C = JNINativeWrapper.CreateDelegate((_JniMarshal_PPC_I)n_GetAdvance_C);
			return cb_getAdvance_C;


		}

        /// <summary>
        /// A Java char arrives as a C# char, both being 16-bit UTF-16 code units, so it is passed
        /// to GetAdvance unchanged.
        /// </summary>
        private static int n_GetAdvance_C(IntPtr jnienv, IntPtr native__this, char p0)
        {
            // The handle is borrowed, hence DoNotTransfer; the abstract GetAdvance then dispatches
            // to the managed subclass's implementation.
            var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextAbstract>(jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
            return __this.GetAdvance(p0);
        }
#pragma warning restore CS0169



        /// <summary>
        /// Connector for getRowWidth, built and cached like the getAdvance connector.
        /// </summary>
        static Delegate GetGetRowWidthHandler ()
		{
            if (cb_getRowWidth == null)
                cb_getRowWidth = JNINativeWrapper.CreateDelegate((_JniMarshal_PP_I)n_GetRowWidth);
			return cb_getRowWidth;


		}

        /// <summary>
        /// A Java call to getRowWidth lands here and is answered by reading the peer's managed
        /// RowWidth property.
        /// </summary>
        private static int n_GetRowWidth(IntPtr jnienv, IntPtr native__this)
        {
            var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextAbstract>(jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
            return __this.RowWidth;
        }
	}
}
