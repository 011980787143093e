/*
 * Exposes a Java editor view to .NET as a managed peer of CodeTextField. Each managed member calls
 * the Java method with the same JNI signature through the shared _members table. Each static n_
 * method is the reverse path: Java calls it, and it forwards to the managed virtual member, so
 * managed overrides run when Java code calls these methods. The Get…Handler methods create and
 * cache one such callback delegate per Java method, and the Register attributes name them for the
 * runtime to find. The KeyShortcut event sits on top of SetOnKeyShortcutListener through a weakly
 * held implementor object.
 */
using System;
using System.Text;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.View
{
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']"
	[global::Android.Runtime.Register ("rentevia/code/view/CodeEditor", DoNotGenerateAcw=true)]
	public class CodeEditor : global::Rentevia.Code.View.CodeTextField {
		/// <summary>
		/// Caches the JNI class and method lookups for the Java class
		/// rentevia/code/view/CodeEditor. Every constructor, property and method below goes through
		/// this one instance, so the lookups are paid once per method signature and not once per
		/// call.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/CodeEditor", typeof (CodeEditor));

		/// <summary>
		/// `new` hides the base class's class_ref, so code written against this type gets this Java
		/// class's handle and not CodeTextField's.
		/// </summary>
		internal   static new IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			// Overriding this makes base-class and runtime code that asks the instance for its
			// member table use this type's table and not the base table.
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override IntPtr ThresholdClass {
			// ThresholdClass and ThresholdType report this class's JNI handle and managed type, so
			// the runtime can tell an instance of exactly this type apart from an instance of a
			// managed subclass.
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// The runtime uses this constructor when it wraps an existing Java object. transfer says
		/// whether the wrapper takes over the JNI reference it is given or leaves it to the caller.
		/// </summary>
		protected CodeEditor (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		[Register (".ctor", "(Landroid/content/Context;)V", "")]
		public unsafe CodeEditor (global::Android.Content.Context context) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			const string __id = "(Landroid/content/Context;)V";

			// A non-zero handle means a Java object is already bound to this peer, so the
			// constructor returns instead of creating a second Java instance.
			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			try {
				// The argument block lives on the stack, which is why the constructor is unsafe.
				// It is valid only until the method returns.
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null context is passed as a null JNI reference instead of failing here. How
				// the Java constructor treats it is up to the Java side.
				__args [0] = new JniArgumentValue ((context == null) ? IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
				// The runtime type is passed, not typeof(CodeEditor), so a managed subclass is
				// created for its own Java class. The handle is set before FinishCreateInstance,
				// so the peer is already bound while the Java constructor runs.
				var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance (__id, this, __args);
			} finally {
				// Only the raw handle sits in __args. KeepAlive stops context's wrapper from being
				// collected, and its reference released, before the JNI call has returned.
				global::System.GC.KeepAlive (context);
			}
		}

		[Register (".ctor", "(Landroid/content/Context;Landroid/util/AttributeSet;)V", "")]
		public unsafe CodeEditor (global::Android.Content.Context context, global::Android.Util.IAttributeSet attributeSet) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			const string __id = "(Landroid/content/Context;Landroid/util/AttributeSet;)V";

			// Same guard as the one-argument constructor: an existing handle means the Java side
			// is already built.
			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue ((context == null) ? IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
				// attributeSet, like context, turns into a null reference when null. Both wrappers
				// are kept alive in the finally block for the same reason.
				__args [1] = new JniArgumentValue ((attributeSet == null) ? IntPtr.Zero : ((global::Java.Lang.Object) attributeSet).Handle);
				var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance (__id, this, __args);
			} finally {
				global::System.GC.KeepAlive (context);
				global::System.GC.KeepAlive (attributeSet);
			}
		}

		[Register (".ctor", "(Landroid/content/Context;Landroid/util/AttributeSet;I)V", "")]
		public unsafe CodeEditor (global::Android.Content.Context context, global::Android.Util.IAttributeSet attrs, int defStyle) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			const string __id = "(Landroid/content/Context;Landroid/util/AttributeSet;I)V";

			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [3];
				__args [0] = new JniArgumentValue ((context == null) ? IntPtr.Zero : ((global::Java.Lang.Object) context).Handle);
				__args [1] = new JniArgumentValue ((attrs == null) ? IntPtr.Zero : ((global::Java.Lang.Object) attrs).Handle);
				// defStyle is a plain int and needs no handle or KeepAlive, unlike the two object
				// arguments.
				__args [2] = new JniArgumentValue (defStyle);
				var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance (__id, this, __args);
			} finally {
				global::System.GC.KeepAlive (context);
				global::System.GC.KeepAlive (attrs);
			}
		}

		/// <summary>
		/// Stays null until Java first asks the runtime for the getSelectedText callback. After
		/// that it holds the same delegate for all instances.
		/// </summary>
		static Delegate cb_getSelectedText;
#pragma warning disable 0169
		static Delegate GetGetSelectedTextHandler ()
		{
			// The delegate is created lazily without a lock. Two threads racing here would each
			// build an equivalent delegate, and one of them would be stored.
			if (cb_getSelectedText == null) {
				// CreateDelegate wraps n_GetSelectedText with the runtime's handling for calls
				// that arrive from Java, including managed exceptions thrown inside it.
				cb_getSelectedText = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetSelectedText);
}
			return cb_getSelectedText;
		}

		static IntPtr n_GetSelectedText (IntPtr jnienv, IntPtr native__this)
		{
			// Looks up the managed peer for the Java object making the call. DoNotTransfer leaves
			// the caller's reference untouched, because the JNI frame owns it.
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Reads the possibly overridden managed property and hands Java a new string reference
			// as the return value.
			return JNIEnv.NewString (__this.SelectedText);
		}
#pragma warning restore 0169

		public virtual unsafe string SelectedText {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='getSelectedText' and count(parameter)=0]"
			[global::Android.Runtime.Register ("getSelectedText", "()Ljava/lang/String;", "GetGetSelectedTextHandler")]
			get {
				const string __id = "getSelectedText.()Ljava/lang/String;";
			
				// Makes a virtual Java call, so a Java subclass's getSelectedText is honoured too.
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// TransferLocalRef lets the conversion delete the returned local reference after
				// copying it into a .NET string, so repeated reads do not pile up references.
				return JNIEnv.GetString (__rm.Handle, JniHandleOwnership.TransferLocalRef);
			}
		}

		static Delegate cb_getString;
#pragma warning disable 0169
		static Delegate GetGetStringHandler ()
		{
			if (cb_getString == null) {
				cb_getString = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetString);
}
			return cb_getString;
		}

		static IntPtr n_GetString (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Same path as n_GetSelectedText, but it reads the managed String property.
			return JNIEnv.NewString (__this.String);
		}
#pragma warning restore 0169

		public virtual unsafe string String {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='getString' and count(parameter)=0]"
			[global::Android.Runtime.Register ("getString", "()Ljava/lang/String;", "GetGetStringHandler")]
			get {
				const string __id = "getString.()Ljava/lang/String;";
			
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// Converts and frees the returned reference exactly as SelectedText does.
				return JNIEnv.GetString (__rm.Handle, JniHandleOwnership.TransferLocalRef);
			}
		}

		static Delegate cb_getText;
#pragma warning disable 0169
		static Delegate GetGetTextHandler ()
		{
			if (cb_getText == null) {
				cb_getText = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetText);
}
			return cb_getText;
		}

		static IntPtr n_GetText (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Returns a local reference for the managed DocumentProvider, which Java receives as
			// getText's result.
			return JNIEnv.ToLocalJniHandle (__this.Text);
		}
#pragma warning restore 0169

		public virtual unsafe global::Rentevia.Code.DocumentProvider Text {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='getText' and count(parameter)=0]"
			[global::Android.Runtime.Register ("getText", "()Lrentevia/code/DocumentProvider;", "GetGetTextHandler")]
			get {
				const string __id = "getText.()Lrentevia/code/DocumentProvider;";
			
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// GetObject reuses the managed wrapper already bound to the returned object if
				// there is one. Either way the local reference is taken over and released.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
			}
		}

		static Delegate cb_addNames_arrayLjava_lang_String_;
#pragma warning disable 0169
		static Delegate GetAddNames_arrayLjava_lang_String_Handler ()
		{
			if (cb_addNames_arrayLjava_lang_String_ == null) {
				cb_addNames_arrayLjava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_AddNames_arrayLjava_lang_String_);
}
			return cb_addNames_arrayLjava_lang_String_;
		}

		static void n_AddNames_arrayLjava_lang_String_ (IntPtr jnienv, IntPtr native__this, IntPtr native_names)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Builds a managed copy of the incoming Java String[]. The Java array itself is not
			// changed by the managed call.
			var names = (string[]) JNIEnv.GetArray (native_names, JniHandleOwnership.DoNotTransfer, typeof (string));
			__this.AddNames (names);
			// Copies the elements back after the managed AddNames runs, so entries an override
			// changes in place are seen by the Java caller. A null incoming array gives null
			// names, and the copy is skipped.
			if (names != null)
				JNIEnv.CopyArray (names, native_names);
			}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='addNames' and count(parameter)=1 and parameter[1][@type='java.lang.String[]']]"
		[global::Android.Runtime.Register ("addNames", "([Ljava/lang/String;)V", "GetAddNames_arrayLjava_lang_String_Handler")]
		public virtual unsafe void AddNames (string[] names)
		{
			const string __id = "addNames.([Ljava/lang/String;)V";
		// NewArray builds a fresh Java String[] from names. Java code works on that copy, not on
		// the managed array.
		IntPtr native_names = JNIEnv.NewArray (names);	try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_names);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// When names is null there is nothing to copy back and no array reference to
				// delete. Otherwise any in-place edits made by the Java method are written back
				// into names, and then the local reference is freed.
				if (names != null) {
			JNIEnv.CopyArray (native_names, names);
					JNIEnv.DeleteLocalRef (native_names);
				}
			// Keeps names reachable until the copy-back has finished.
			GC.KeepAlive (names);
			}
		}

		static Delegate cb_gotoLine_I;
#pragma warning disable 0169
		static Delegate GetGotoLine_IHandler ()
		{
			if (cb_gotoLine_I == null) {
				cb_gotoLine_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_V) n_GotoLine_I);
}
			return cb_gotoLine_I;
		}

		static void n_GotoLine_I (IntPtr jnienv, IntPtr native__this, int line)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// The line number is forwarded unchanged. Any range check is left to the callee.
			__this.GotoLine (line);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='gotoLine' and count(parameter)=1 and parameter[1][@type='int']]"
		[global::Android.Runtime.Register ("gotoLine", "(I)V", "GetGotoLine_IHandler")]
		public virtual unsafe void GotoLine (int line)
		{
			const string __id = "gotoLine.(I)V";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			// line is passed as a JNI int without checks. Negative or out-of-range values go to
			// Java as they are.
			__args [0] = new JniArgumentValue (line);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		static Delegate cb_initFont_Ljava_io_File_;
#pragma warning disable 0169
		static Delegate GetInitFont_Ljava_io_File_Handler ()
		{
			if (cb_initFont_Ljava_io_File_ == null) {
				cb_initFont_Ljava_io_File_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_InitFont_Ljava_io_File_);
}
			return cb_initFont_Ljava_io_File_;
		}

		static void n_InitFont_Ljava_io_File_ (IntPtr jnienv, IntPtr native__this, IntPtr native_fontDir)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// The file argument is wrapped without taking over Java's reference, because the JNI
			// frame still owns it.
			var fontDir = global::Java.Lang.Object.GetObject<global::Java.IO.File> (native_fontDir, JniHandleOwnership.DoNotTransfer);
			__this.InitFont (fontDir);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='initFont' and count(parameter)=1 and parameter[1][@type='java.io.File']]"
		[global::Android.Runtime.Register ("initFont", "(Ljava/io/File;)V", "GetInitFont_Ljava_io_File_Handler")]
		public virtual unsafe void InitFont (global::Java.IO.File fontDir)
		{
			const string __id = "initFont.(Ljava/io/File;)V";
			
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null fontDir is sent as a null reference. The wrapper is kept alive until the
				// call returns.
				__args [0] = new JniArgumentValue ((fontDir == null) ? IntPtr.Zero : ((global::Java.Lang.Object) fontDir).Handle);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				GC.KeepAlive (fontDir);
			}
		}

		static Delegate cb_insert_ILjava_lang_String_;
#pragma warning disable 0169
		static Delegate GetInsert_ILjava_lang_String_Handler ()
		{
			if (cb_insert_ILjava_lang_String_ == null) {
				cb_insert_ILjava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIL_V) n_Insert_ILjava_lang_String_);
}
			return cb_insert_ILjava_lang_String_;
		}

		static void n_Insert_ILjava_lang_String_ (IntPtr jnienv, IntPtr native__this, int idx, IntPtr native_text)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// The Java string is copied into a .NET string. Java keeps ownership of its reference.
			var text = JNIEnv.GetString (native_text, JniHandleOwnership.DoNotTransfer);
			__this.Insert (idx, text);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='insert' and count(parameter)=2 and parameter[1][@type='int'] and parameter[2][@type='java.lang.String']]"
		[global::Android.Runtime.Register ("insert", "(ILjava/lang/String;)V", "GetInsert_ILjava_lang_String_Handler")]
		public virtual unsafe void Insert (int idx, string text)
		{
			const string __id = "insert.(ILjava/lang/String;)V";
		// A new Java string is made for text. The finally block deletes that local reference even
		// when the Java call throws.
		IntPtr native_text = JNIEnv.NewString (text);	try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				// idx is forwarded unchanged. Its meaning and valid range are decided by the Java
				// method.
				__args [0] = new JniArgumentValue (idx);
				__args [1] = new JniArgumentValue (native_text);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
			JNIEnv.DeleteLocalRef (native_text);
			}
		}

		static Delegate cb_redo;
#pragma warning disable 0169
		static Delegate GetRedoHandler ()
		{
			if (cb_redo == null) {
				cb_redo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_Redo);
}
			return cb_redo;
		}

		static void n_Redo (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Reaches the possibly overridden managed Redo when Java calls redo.
			__this.Redo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='redo' and count(parameter)=0]"
		[global::Android.Runtime.Register ("redo", "()V", "GetRedoHandler")]
		public virtual unsafe void Redo ()
		{
			const string __id = "redo.()V";
			
			// Passes no arguments, so null is given in place of an argument block.
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		static Delegate cb_setOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_;
#pragma warning disable 0169
		static Delegate GetSetOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_Handler ()
		{
			if (cb_setOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_ == null) {
				cb_setOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_);
}
			return cb_setOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_;
		}

		static void n_SetOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_ (IntPtr jnienv, IntPtr native__this, IntPtr native_l)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Wraps the incoming Java listener as the managed interface type without taking over
			// its reference.
			var l = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.Listener.IOnKeyShortcutListener> (native_l, JniHandleOwnership.DoNotTransfer);
			__this.SetOnKeyShortcutListener (l);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='setOnKeyShortcutListener' and count(parameter)=1 and parameter[1][@type='rentevia.code.view.listener.OnKeyShortcutListener']]"
		[global::Android.Runtime.Register ("setOnKeyShortcutListener", "(Lrentevia/code/view/listener/OnKeyShortcutListener;)V", "GetSetOnKeyShortcutListener_Lrentevia_code_view_listener_OnKeyShortcutListener_Handler")]
		public virtual unsafe void SetOnKeyShortcutListener (global::Rentevia.Code.View.Listener.IOnKeyShortcutListener l)
		{
			const string __id = "setOnKeyShortcutListener.(Lrentevia/code/view/listener/OnKeyShortcutListener;)V";
			
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null listener goes to Java as a null reference. The KeyShortcut remove
				// accessor calls this with null once its implementor has no handlers left.
				__args [0] = new JniArgumentValue ((l == null) ? IntPtr.Zero : ((global::Java.Lang.Object) l).Handle);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				GC.KeepAlive (l);
			}
		}

		static Delegate cb_setSelection_I;
#pragma warning disable 0169
		static Delegate GetSetSelection_IHandler ()
		{
			if (cb_setSelection_I == null) {
				cb_setSelection_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_V) n_SetSelection_I);
}
			return cb_setSelection_I;
		}

		static void n_SetSelection_I (IntPtr jnienv, IntPtr native__this, int index)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Forwards the index unchanged to the managed SetSelection.
			__this.SetSelection (index);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='setSelection' and count(parameter)=1 and parameter[1][@type='int']]"
		[global::Android.Runtime.Register ("setSelection", "(I)V", "GetSetSelection_IHandler")]
		public virtual unsafe void SetSelection (int index)
		{
			const string __id = "setSelection.(I)V";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			// index is not checked here. Values outside the text's bounds reach Java as they are.
			__args [0] = new JniArgumentValue (index);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		static Delegate cb_setText_Ljava_lang_CharSequence_;
#pragma warning disable 0169
		static Delegate GetSetText_Ljava_lang_CharSequence_Handler ()
		{
			if (cb_setText_Ljava_lang_CharSequence_ == null) {
				cb_setText_Ljava_lang_CharSequence_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetText_Ljava_lang_CharSequence_);
}
			return cb_setText_Ljava_lang_CharSequence_;
		}

		static void n_SetText_Ljava_lang_CharSequence_ (IntPtr jnienv, IntPtr native__this, IntPtr native_c)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// The CharSequence is wrapped without ownership. A managed override receives it as
			// ICharSequence.
			var c = global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (native_c, JniHandleOwnership.DoNotTransfer);
			__this.SetText (c);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='setText' and count(parameter)=1 and parameter[1][@type='java.lang.CharSequence']]"
		[global::Android.Runtime.Register ("setText", "(Ljava/lang/CharSequence;)V", "GetSetText_Ljava_lang_CharSequence_Handler")]
		public virtual unsafe void SetText (global::Java.Lang.ICharSequence c)
		{
			const string __id = "setText.(Ljava/lang/CharSequence;)V";
		// ToLocalJniHandle gives a local reference for c. The finally block deletes it whether or
		// not the Java call succeeds.
		IntPtr native_c = CharSequence.ToLocalJniHandle (c);	try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_c);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
			JNIEnv.DeleteLocalRef (native_c);
			GC.KeepAlive (c);
			}
		}

		/// <summary>
		/// Non-virtual convenience overload. It always goes through the virtual
		/// SetText(ICharSequence), so overriding that one also covers string callers.
		/// </summary>
		public void SetText (string c)
		{
			// A null string stays null and reaches Java as a null reference. Otherwise it is
			// wrapped as a Java string.
			global::Java.Lang.String jls_c = c == null ? null : new global::Java.Lang.String (c);
			SetText (jls_c);
			// Disposing releases the temporary Java string's reference right away, instead of
			// waiting for the collector.
			if (jls_c != null)
				jls_c.Dispose ();
		}

		static Delegate cb_setText_Ljava_lang_CharSequence_Z;
#pragma warning disable 0169
		static Delegate GetSetText_Ljava_lang_CharSequence_ZHandler ()
		{
			if (cb_setText_Ljava_lang_CharSequence_Z == null) {
				cb_setText_Ljava_lang_CharSequence_Z = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLZ_V) n_SetText_Ljava_lang_CharSequence_Z);
}
			return cb_setText_Ljava_lang_CharSequence_Z;
		}

		static void n_SetText_Ljava_lang_CharSequence_Z (IntPtr jnienv, IntPtr native__this, IntPtr native_c, bool isRep)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			var c = global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (native_c, JniHandleOwnership.DoNotTransfer);
			// Forwards both the text and the flag to the two-argument managed SetText.
			__this.SetText (c, isRep);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='setText' and count(parameter)=2 and parameter[1][@type='java.lang.CharSequence'] and parameter[2][@type='boolean']]"
		[global::Android.Runtime.Register ("setText", "(Ljava/lang/CharSequence;Z)V", "GetSetText_Ljava_lang_CharSequence_ZHandler")]
		public virtual unsafe void SetText (global::Java.Lang.ICharSequence c, bool isRep)
		{
			const string __id = "setText.(Ljava/lang/CharSequence;Z)V";
		// Same reference handling as the one-argument SetText: one local reference, released in
		// finally.
		IntPtr native_c = CharSequence.ToLocalJniHandle (c);	try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue (native_c);
				// The bool is sent as a JNI boolean. What isRep changes is decided by the Java
				// method.
				__args [1] = new JniArgumentValue (isRep);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
			JNIEnv.DeleteLocalRef (native_c);
			GC.KeepAlive (c);
			}
		}

		/// <summary>
		/// Same wrap-call-dispose pattern as the single-argument string overload, here carrying
		/// isRep through.
		/// </summary>
		public void SetText (string? c, bool isRep)
		{
			global::Java.Lang.String? jls_c = c == null ? null : new global::Java.Lang.String (c);
			SetText (jls_c, isRep);
			if (jls_c != null)
				jls_c.Dispose ();
		}

		static Delegate cb_undo;
#pragma warning disable 0169
		static Delegate GetUndoHandler ()
		{
			if (cb_undo == null) {
				cb_undo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_Undo);
}
			return cb_undo;
		}

		static void n_Undo (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.CodeEditor> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			// Reaches the possibly overridden managed Undo when Java calls undo.
			__this.Undo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='CodeEditor']/method[@name='undo' and count(parameter)=0]"
		[global::Android.Runtime.Register ("undo", "()V", "GetUndoHandler")]
		public virtual unsafe void Undo ()
		{
			const string __id = "undo.()V";
			
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		/// <summary>
		/// Holds the implementor that turns Java listener callbacks into KeyShortcut event calls.
		/// It is weak, so this field alone does not keep the implementor alive.
		/// </summary>
		WeakReference? weak_implementor_SetOnKeyShortcutListener;

		/// <summary>
		/// Factory that AddEventHandler calls when no live implementor exists. The view is passed
		/// in as the sender.
		/// </summary>
		global::Rentevia.Code.View.Listener.IOnKeyShortcutListenerImplementor __CreateIOnKeyShortcutListenerImplementor ()
		{
			return new global::Rentevia.Code.View.Listener.IOnKeyShortcutListenerImplementor (this);
		}

		public event EventHandler<global::Rentevia.Code.View.Listener.KeyShortcutEventArgs> KeyShortcut {
			add {
				// If the weak reference still points to a live implementor, the handler is added
				// to it. Otherwise a new implementor is made, installed through
				// SetOnKeyShortcutListener and stored before the handler is added.
				global::Java.Interop.EventHelper.AddEventHandler<global::Rentevia.Code.View.Listener.IOnKeyShortcutListener, global::Rentevia.Code.View.Listener.IOnKeyShortcutListenerImplementor>(
						ref weak_implementor_SetOnKeyShortcutListener,
						__CreateIOnKeyShortcutListenerImplementor,
						SetOnKeyShortcutListener,
						(__h) => __h.Handler += value);
			}
			remove {
				// Removes the handler from the current implementor. Once __IsEmpty reports no
				// handlers remain, the listener is cleared with null and the weak reference is
				// reset.
				global::Java.Interop.EventHelper.RemoveEventHandler<global::Rentevia.Code.View.Listener.IOnKeyShortcutListener, global::Rentevia.Code.View.Listener.IOnKeyShortcutListenerImplementor>(
						ref weak_implementor_SetOnKeyShortcutListener,
						global::Rentevia.Code.View.Listener.IOnKeyShortcutListenerImplementor.__IsEmpty,
						(__v) => SetOnKeyShortcutListener (null),
						(__h) => __h.Handler -= value);
			}
		}
	}
}
