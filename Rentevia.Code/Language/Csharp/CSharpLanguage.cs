/*
 * Exposes a Java class with the same registered name to managed code as a subclass of Language,
 * and every call goes through JNI. The static member table is built once for the type. It supplies
 * the Java class handle and the managed type that the runtime uses to decide which overrides to
 * dispatch. The only real operation is Instance, which calls the Java static getInstance and wraps
 * the reference it returns.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language.Csharp
{
	[global::Android.Runtime.Register ("rentevia/code/language/csharp/CSharpLanguage", DoNotGenerateAcw=true)]
	public partial class CSharpLanguage : global::Rentevia.Code.Language.Language
	{
		/// <summary>
		/// Member lookup table keyed by the JNI class name. The string must match the Java class
		/// exactly, or method and field lookups fail at runtime.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/language/csharp/CSharpLanguage", typeof (CSharpLanguage));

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
		/// Used by the runtime to wrap a Java object that already exists. transfer says whether
		/// this wrapper takes over the JNI reference.
		/// </summary>
		protected CSharpLanguage (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer)
		{
		}

		public static unsafe CSharpLanguage Instance {
			[Register ("getInstance", "()Lrentevia/code/language/csharp/CSharpLanguage;", "")]
			get {
				const string __id = "getInstance.()Lrentevia/code/language/csharp/CSharpLanguage;";
				// getInstance takes no arguments, so the argument pointer is null.
				var __rm = _members.StaticMethods.InvokeObjectMethod (__id, null);
				// TransferLocalRef hands the local reference to the wrapper lookup, which releases
				// it, so the caller must not delete it again.
				return global::Java.Lang.Object.GetObject<CSharpLanguage> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
			}
		}
	}
}
