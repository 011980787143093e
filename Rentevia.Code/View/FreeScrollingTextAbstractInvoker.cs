/*
 * Lets the runtime wrap a Java FreeScrollingTextAbstract whose concrete class has no managed
 * binding, since the abstract managed class cannot be instantiated. Its two overrides send
 * GetAdvance and RowWidth back to the Java object, so the Java subclass's implementations answer
 * them.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View
{
	[global::Android.Runtime.Register("rentevia/code/view/FreeScrollingTextAbstract", DoNotGenerateAcw = true)]
	internal class FreeScrollingTextAbstractInvoker : FreeScrollingTextAbstract {
		/// <summary>
		/// Only wraps an existing Java reference; no Java object is created.
		/// </summary>
		public FreeScrollingTextAbstractInvoker (IntPtr handle, JniHandleOwnership transfer) : base (handle, transfer) {}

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
		/// Same Java class as the base, but with this type as the managed peer type that
		/// ThresholdType reports.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/FreeScrollingTextAbstract", typeof (FreeScrollingTextAbstractInvoker));

		public override unsafe int RowWidth {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/method[@name='getRowWidth' and count(parameter)=0]"
			[Register ("getRowWidth", "()I", "GetGetRowWidthHandler")]
			get {
				// InvokeAbstractInt32Method dispatches virtually, because the Java method is
				// abstract in this class and only the Java object's concrete class implements it.
				return _members.InstanceMethods.InvokeAbstractInt32Method ("getRowWidth.()I", this, null);
			}
		}


		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='FreeScrollingTextAbstract']/method[@name='getAdvance' and count(parameter)=1 and parameter[1][@type='char']]"
		[Register ("getAdvance", "(C)I", "GetGetAdvance_CHandler")]
		public override unsafe int GetAdvance (char p0)
		{
			var __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (p0);
			// The char travels in a single argument slot, and the result is whatever the Java
			// subclass's getAdvance returns.
			return _members.InstanceMethods.InvokeAbstractInt32Method ("getAdvance.(C)I", this, __args);
		}

	}
}
