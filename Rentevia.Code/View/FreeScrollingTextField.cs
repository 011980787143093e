/*
 * Exposes a Java text field's measuring and display settings to C#, with calls going both ways
 * through JNI. Each managed member packs its arguments into a stack array. It then invokes the
 * Java method by a "name.signature" key through the shared _members table. For the way back, each
 * member also has a delegate, built on first use and named in its Register attribute, that wraps a
 * static n_ callback. The callback finds the managed peer of the Java object and calls the virtual
 * member, so a C# override can answer calls made from Java.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View
{
	/// <summary>
	/// Binding for the Java class rentevia/code/view/FreeScrollingTextField, the scrolling text view
	/// that CodeTextField extends. It measures characters and rows for the document, and owns word
	/// wrap, line numbers and auto-complete.
	/// </summary>
	[global::Android.Runtime.Register ("rentevia/code/view/FreeScrollingTextField", DoNotGenerateAcw=true)]
	public abstract class FreeScrollingTextField : global::Rentevia.Code.View.FreeScrollingTextAbstract {

		/// <summary>
		/// Ties the Java class name to this managed type. Every key passed to it below must match
		/// the Java method's name and JNI signature exactly, or the lookup fails at call time.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/FreeScrollingTextField", typeof (FreeScrollingTextField));

		/// <summary>
		/// Hides the base class's class_ref, so code in this assembly gets this class's own Java
		/// handle rather than the parent's.
		/// </summary>
		internal static new IntPtr class_ref {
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
		/// Wraps a Java object that already exists; transfer tells the runtime whether this wrapper
		/// takes over the given reference.
		/// </summary>
		protected FreeScrollingTextField (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static Delegate cb_getAdvance_C;
		static Delegate GetGetAdvance_CHandler ()
		{
			// The delegate is built on the first request and then reused from the static field;
			// the handler name in GetAdvance's Register attribute points the runtime at this
			// method.
			if (cb_getAdvance_C == null)
				cb_getAdvance_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_I) n_GetAdvance_C);
			return cb_getAdvance_C;
		}

		static int n_GetAdvance_C (IntPtr jnienv, IntPtr native__this, char p0)
		{
			// DoNotTransfer leaves the incoming reference owned by Java. The call to the virtual
			// GetAdvance then reaches any managed override.
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetAdvance (p0);
		}

		[Register ("getAdvance", "(C)I", "GetGetAdvance_CHandler")]
		public override unsafe int GetAdvance (char p0)
		{
			const string __id = "getAdvance.(C)I";
			// The argument array lives on the stack only for this call, which is why the method is
			// marked unsafe.
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (p0);
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
		}

		static Delegate cb_getRowWidth;
		static Delegate GetGetRowWidthHandler ()
		{
			if (cb_getRowWidth == null)
				cb_getRowWidth = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_GetRowWidth);
			return cb_getRowWidth;
		}

		static int n_GetRowWidth (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Reads the property, so a subclass that overrides RowWidth answers Java's
			// getRowWidth.
			return __this.RowWidth;
		}

		public override unsafe int RowWidth {
			// Only the getter is registered. Since it takes no parameters, it passes null as the
			// argument array.
			[Register ("getRowWidth", "()I", "GetGetRowWidthHandler")]
			get { return _members.InstanceMethods.InvokeVirtualInt32Method ("getRowWidth.()I", this, null); }
		}

		static Delegate cb_isWordWrap;
		static Delegate GetIsWordWrapHandler ()
		{
			if (cb_isWordWrap == null)
				cb_isWordWrap = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsWordWrap);
			return cb_isWordWrap;
		}

		static bool n_IsWordWrap (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.WordWrap;
		}

		static Delegate cb_setWordWrap_Z;
		static Delegate GetSetWordWrap_ZHandler ()
		{
			if (cb_setWordWrap_Z == null)
				cb_setWordWrap_Z = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPZ_V) n_SetWordWrap_Z);
			return cb_setWordWrap_Z;
		}

		static void n_SetWordWrap_Z (IntPtr jnienv, IntPtr native__this, bool enable)
		{
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Java's setWordWrap lands here and goes through the managed setter, so an override of
			// WordWrap's set accessor also sees calls that start in Java.
			__this.WordWrap = enable;
		}

		/// <summary>
		/// When set, rows break at the view's width instead of scrolling sideways.
		/// </summary>
		public virtual unsafe bool WordWrap {
			// The getter and setter carry separate Register attributes, each naming its own
			// handler, because Java sees them as the two methods isWordWrap and setWordWrap.
			[Register ("isWordWrap", "()Z", "GetIsWordWrapHandler")]
			get { return _members.InstanceMethods.InvokeVirtualBooleanMethod ("isWordWrap.()Z", this, null); }
			[Register ("setWordWrap", "(Z)V", "GetSetWordWrap_ZHandler")]
			set {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (value);
				_members.InstanceMethods.InvokeVirtualVoidMethod ("setWordWrap.(Z)V", this, __args);
			}
		}

		static Delegate cb_isShowLineNumbers;
		static Delegate GetIsShowLineNumbersHandler ()
		{
			if (cb_isShowLineNumbers == null)
				cb_isShowLineNumbers = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsShowLineNumbers);
			return cb_isShowLineNumbers;
		}

		static bool n_IsShowLineNumbers (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.ShowLineNumbers;
		}

		static Delegate cb_setShowLineNumbers_Z;
		static Delegate GetSetShowLineNumbers_ZHandler ()
		{
			if (cb_setShowLineNumbers_Z == null)
				cb_setShowLineNumbers_Z = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPZ_V) n_SetShowLineNumbers_Z);
			return cb_setShowLineNumbers_Z;
		}

		static void n_SetShowLineNumbers_Z (IntPtr jnienv, IntPtr native__this, bool enable)
		{
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.ShowLineNumbers = enable;
		}

		/// <summary>
		/// Uses the same getter and setter pairing as WordWrap, mapped to isShowLineNumbers and
		/// setShowLineNumbers.
		/// </summary>
		public virtual unsafe bool ShowLineNumbers {
			[Register ("isShowLineNumbers", "()Z", "GetIsShowLineNumbersHandler")]
			get { return _members.InstanceMethods.InvokeVirtualBooleanMethod ("isShowLineNumbers.()Z", this, null); }
			[Register ("setShowLineNumbers", "(Z)V", "GetSetShowLineNumbers_ZHandler")]
			set {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (value);
				_members.InstanceMethods.InvokeVirtualVoidMethod ("setShowLineNumbers.(Z)V", this, __args);
			}
		}

		/// <summary>
		/// Auto-complete has a setter only; nothing here reads its current state back from Java.
		/// </summary>
		static Delegate cb_setAutoComplete_Z;
		static Delegate GetSetAutoComplete_ZHandler ()
		{
			if (cb_setAutoComplete_Z == null)
				cb_setAutoComplete_Z = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPZ_V) n_SetAutoComplete_Z);
			return cb_setAutoComplete_Z;
		}

		static void n_SetAutoComplete_Z (IntPtr jnienv, IntPtr native__this, bool enable)
		{
			var __this = global::Java.Lang.Object.GetObject<FreeScrollingTextField> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.SetAutoComplete (enable);
		}

		/// <summary>
		/// Turns the completion panel for the language's words on or off.
		/// </summary>
		[Register ("setAutoComplete", "(Z)V", "GetSetAutoComplete_ZHandler")]
		public virtual unsafe void SetAutoComplete (bool enable)
		{
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (enable);
			// Unlike the properties, this is an ordinary method, so Java's setAutoComplete calls
			// reach an override of SetAutoComplete itself.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("setAutoComplete.(Z)V", this, __args);
		}
	}
}
