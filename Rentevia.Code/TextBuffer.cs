/*
 * Exposes a Java text-storage class to .NET over JNI, so managed code can read and edit its text,
 * lines, spans, batch edits and undo/redo history. Each member wraps one Java field or method: it
 * packs the arguments into JNI values, calls through the shared _members lookup table using a
 * "name.signature" key, and converts the result back to a .NET type. Virtual members also have a
 * static n_ callback and a lazily cached delegate, so Java can call into a C# subclass that
 * overrides them. Arrays passed to Insert and SetBuffer are copied in both directions around each
 * call, so changes made by either side reach the caller's array.
 */
using System;
using Android.Runtime;
using Java.Interop;
using System.Collections;
using System.Collections.Generic;

namespace Rentevia.Code
{
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']"
	[global::Android.Runtime.Register("rentevia/code/TextBuffer", DoNotGenerateAcw=true)]
	public class TextBuffer : global::Java.Lang.Object, global::Java.Lang.ICharSequence, IEnumerable<char> {

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/field[@name='MIN_GAP_SIZE']"
		[Register ("MIN_GAP_SIZE")]
		protected const int MinGapSize = 50;

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/field[@name='_contents']"
		[Register ("_contents")]
		protected global::System.Collections.Generic.IList<char> Contents {
			// Reads the Java instance field _contents, whose JNI type "[C" is char[], straight
			// from the object without calling any Java method. The local reference is handed over
			// with TransferLocalRef, so the returned JavaArray wrapper owns it and the getter
			// keeps no reference of its own.
			get {
				const string __id = "_contents.[C";
			var __v = _members.InstanceFields.GetObjectValue (__id, this);
			return global::Android.Runtime.JavaArray<char>.FromJniHandle (__v.Handle, JniHandleOwnership.TransferLocalRef);
			}
			// Converts the managed list into a new Java char[] local reference and stores it in
			// _contents. The finally block deletes that local reference even if SetValue throws,
			// because the field holds its own reference once it is set.
			set {
				const string __id = "_contents.[C";
				IntPtr native_value = global::Android.Runtime.JavaArray<char>.ToLocalJniHandle (value);
				try {
				_members.InstanceFields.SetValue (__id, this, new JniObjectReference (native_value));
				} finally {
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/field[@name='_gapEndIndex']"
		[Register ("_gapEndIndex")]
		protected int GapEndIndex {
			// Reads the int field _gapEndIndex directly over JNI, without calling any Java
			// accessor, so nothing runs on the Java side when the value is read.
			get {
				const string __id = "_gapEndIndex.I";
				return _members.InstanceFields.GetInt32Value (__id, this);
			}
			// Writes _gapEndIndex directly. No Java code runs on the write, so any rules the Java
			// class keeps between this field, _gapStartIndex and _contents are not checked here.
			set {
				const string __id = "_gapEndIndex.I";
				_members.InstanceFields.SetValue (__id, this, value);
			}
		}

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/field[@name='_gapStartIndex']"
		[Register ("_gapStartIndex")]
		protected int GapStartIndex {
			// Reads the int field _gapStartIndex directly over JNI, in the same way as
			// GapEndIndex.
			get {
				const string __id = "_gapStartIndex.I";
				return _members.InstanceFields.GetInt32Value (__id, this);
			}
			// Writes _gapStartIndex directly, with no check against GapEndIndex or the length of
			// the contents.
			set {
				const string __id = "_gapStartIndex.I";
				_members.InstanceFields.SetValue (__id, this, value);
			}
		}

		/// <summary>
		/// Returns the JNI class handle that _members resolved for "rentevia/code/TextBuffer". The
		/// new modifier hides the class_ref that the base class declares.
		/// </summary>
		internal static new IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		/// <summary>
		/// Shared by every member of this class. It looks up the Java class once, and it caches
		/// field and method IDs by their "name.signature" key strings, for example "delete.(IIJZ)V"
		/// for a method taking int, int, long and boolean and returning void.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/TextBuffer", typeof (TextBuffer));

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("Performance", "CA1822:Mark members as static", Justification = "<Pending>")]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			// Hands the base Java.Lang.Object the same member table that this class uses, so
			// base-class calls resolve against the same Java class.
			get { return _members; }
		}

		/// <summary>
		/// Reports the JNI class this binding stands for. The base class compares it with the
		/// actual Java class of the instance when it dispatches calls.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("Performance", "CA1822:Mark members as static", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		/// <summary>
		/// Reports the managed type this binding stands for. It pairs with ThresholdClass, and
		/// together they let calls on subclasses be told apart from calls on TextBuffer itself.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("Performance", "CA1822:Mark members as static", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Wraps an existing Java object in a managed peer. The transfer value tells the base class
		/// whether it takes ownership of javaReference or must leave the reference to its caller.
		/// </summary>
		protected TextBuffer (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/constructor[@name='TextBuffer' and count(parameter)=0]"
		[Register (".ctor", "()V", "")]
		public unsafe TextBuffer () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A non-zero handle means a Java object is already attached to this peer, for example
			// when the Java side constructed the object first and activated this peer. Creating a
			// second Java instance in that case would leave two objects for one peer.
			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			// The JNI signature "()V" selects the Java no-argument constructor.
			const string __id = "()V";
			// The runtime type is passed here, not typeof(TextBuffer), so a C# subclass is created
			// as its own matching Java type.
			global::Java.Interop.JniObjectReference __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), null);
			// Takes ownership of the new local reference before the constructor runs, so the peer
			// and the Java object are linked even if the constructor calls virtual methods back
			// into managed code.
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			// Runs the Java constructor on the instance allocated above. Until this completes, the
			// Java object has not been initialised.
			_members.InstanceMethods.FinishCreateInstance (__id, this, null);
		}

		/// <summary>
		/// Caches the marshalling delegate for isBatchEdit. It stays null until the runtime first
		/// asks for it through GetIsBatchEditHandler. The same cached-delegate pattern repeats for
		/// every overridable member below.
		/// </summary>
		static Delegate? cb_isBatchEdit;
#pragma warning disable 0169
		/// <summary>
		/// Named in the Register attribute of IsBatchEdit. It is looked up by that name when a C#
		/// subclass overrides the member. The delegate is built once and then reused, and a race
		/// between threads would at worst build it twice.
		/// </summary>
		static Delegate GetIsBatchEditHandler ()
		{
			if (cb_isBatchEdit == null)
				cb_isBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsBatchEdit);
			return cb_isBatchEdit;
		}

		/// <summary>
		/// Entry point when Java calls isBatchEdit on an object with a managed peer. DoNotTransfer
		/// is used because the reference still belongs to the JNI caller. The call then goes
		/// through the managed virtual property, so a C# override runs.
		/// </summary>
		static bool n_IsBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.IsBatchEdit;
		}
#pragma warning restore 0169

		/// <summary>
		/// Because it is virtual and has a connector, a C# subclass can override it, and Java
		/// callers will see the override.
		/// </summary>
		public virtual unsafe bool IsBatchEdit {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='isBatchEdit' and count(parameter)=0]"
			[Register ("isBatchEdit", "()Z", "GetIsBatchEditHandler")]
			get {
				const string __id = "isBatchEdit.()Z";
				// When this object is a C# subclass, Java.Interop makes a non-virtual call to the
				// TextBuffer implementation. A base call from an override therefore reaches the
				// Java code instead of looping back into C#.
				return _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
			}
		}

		/// <summary>
		/// Caches the marshalling delegate for getLineCount. It is filled on the first request, in
		/// the same way as cb_isBatchEdit.
		/// </summary>
		static Delegate? cb_getLineCount;
#pragma warning disable 0169
		static Delegate GetGetLineCountHandler ()
		{
			if (cb_getLineCount == null)
				cb_getLineCount = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_GetLineCount);
			return cb_getLineCount;
		}

		/// <summary>
		/// Routes a Java getLineCount call to the managed LineCount property, so a C# override
		/// answers it.
		/// </summary>
		static int n_GetLineCount (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.LineCount;
		}
#pragma warning restore 0169

		/// <summary>
		/// Its Register attribute has an empty connector and the call is non-virtual, so a C#
		/// subclass cannot change what getTextLength returns to Java.
		/// </summary>
		public unsafe int TextLength {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='getTextLength' and count(parameter)=0]"
			[Register ("getTextLength", "()I", "")]
			get {
				const string __id = "getTextLength.()I";
				return _members.InstanceMethods.InvokeNonvirtualInt32Method (__id, this, null);
			}
		}

		/// <summary>
		/// Calls the Java getLineCount. Its value and whether it can be zero depend entirely on the
		/// Java implementation.
		/// </summary>
		public virtual unsafe int LineCount {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='getLineCount' and count(parameter)=0]"
			[Register ("getLineCount", "()I", "GetGetLineCountHandler")]
			get {
				const string __id = "getLineCount.()I";
				return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
			}
		}

		static Delegate? cb_getSpans;
#pragma warning disable 0169
		static Delegate GetGetSpansHandler ()
		{
			if (cb_getSpans == null)
				cb_getSpans = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetSpans);
			return cb_getSpans;
		}

		/// <summary>
		/// Converts the managed Spans result into a new Java list local reference and returns it to
		/// the JNI caller, which takes ownership of it.
		/// </summary>
		static IntPtr n_GetSpans (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.ToLocalJniHandle (__this.Spans);
		}
#pragma warning restore 0169

		static Delegate? cb_setSpans_Ljava_util_List_;
#pragma warning disable 0169
		static Delegate GetSetSpans_Ljava_util_List_Handler ()
		{
			if (cb_setSpans_Ljava_util_List_ == null)
				cb_setSpans_Ljava_util_List_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetSpans_Ljava_util_List_);
			return cb_setSpans_Ljava_util_List_;
		}

		/// <summary>
		/// The incoming list reference belongs to the Java caller, so it is wrapped with
		/// DoNotTransfer and not deleted here before it is passed to the managed setter.
		/// </summary>
		static void n_SetSpans_Ljava_util_List_ (IntPtr jnienv, IntPtr native__this, IntPtr native_spans)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			global::System.Collections.Generic.IList<global::Rentevia.Code.Pair> spans = global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.FromJniHandle (native_spans, JniHandleOwnership.DoNotTransfer)!;
			__this.Spans = spans;
		}
#pragma warning restore 0169

		/// <summary>
		/// Reads and replaces the Java span list as a whole. Its element type Pair is declared
		/// elsewhere in Rentevia.Code.
		/// </summary>
		public virtual unsafe global::System.Collections.Generic.IList<global::Rentevia.Code.Pair> Spans {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='getSpans' and count(parameter)=0]"
			[Register ("getSpans", "()Ljava/util/List;", "GetGetSpansHandler")]
			get {
				const string __id = "getSpans.()Ljava/util/List;";
				var __v = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// TransferLocalRef hands the returned reference to the JavaList wrapper. The
				// trailing ! assumes the Java getter does not return null.
				return global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.FromJniHandle (__v.Handle, JniHandleOwnership.TransferLocalRef)!;
			}
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='setSpans' and count(parameter)=1 and parameter[1][@type='java.util.List&lt;rentevia.code.Pair&gt;']]"
			[Register ("setSpans", "(Ljava/util/List;)V", "GetSetSpans_Ljava_util_List_Handler")]
			set {
				const string __id = "setSpans.(Ljava/util/List;)V";
				// Builds a Java list local reference from the managed list, so the Java method
				// receives a Java-side list and not the managed object itself.
				IntPtr native_value = global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.ToLocalJniHandle (value);
				try {
					JniArgumentValue* __args = stackalloc JniArgumentValue [1];
					__args [0] = new JniArgumentValue (native_value);
					_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
				} finally {
					// Deletes the temporary local reference whether or not the call succeeds, so
					// repeated setter calls do not fill up the JNI local reference table.
					JNIEnv.DeleteLocalRef (native_value);
					// Keeps the managed list reachable until the native call has returned.
					global::System.GC.KeepAlive (value);
				}
			}
		}

		/// <summary>
		/// Caches the marshalling delegate for beginBatchEdit, filled on the first request in the
		/// same way as cb_isBatchEdit.
		/// </summary>
		static Delegate? cb_beginBatchEdit;
#pragma warning disable 0169
		static Delegate GetBeginBatchEditHandler ()
		{
			if (cb_beginBatchEdit == null)
				cb_beginBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_BeginBatchEdit);
			return cb_beginBatchEdit;
		}

		/// <summary>
		/// Routes a Java beginBatchEdit call to the managed virtual method, so a C# override runs.
		/// </summary>
		static void n_BeginBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.BeginBatchEdit ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='beginBatchEdit' and count(parameter)=0]"
		[Register ("beginBatchEdit", "()V", "GetBeginBatchEditHandler")]
		public virtual unsafe void BeginBatchEdit ()
		{
			// Calls the Java beginBatchEdit with no arguments. It is meant to be paired with
			// EndBatchEdit, with IsBatchEdit reporting the state in between.
			const string __id = "beginBatchEdit.()V";
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		static Delegate? cb_canRedo;
#pragma warning disable 0169
		static Delegate GetCanRedoHandler ()
		{
			if (cb_canRedo == null)
				cb_canRedo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_CanRedo);
			return cb_canRedo;
		}

		static bool n_CanRedo (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Routes a Java canRedo call to the managed virtual method, so a C# override answers
			// it.
			return __this.CanRedo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='canRedo' and count(parameter)=0]"
		[Register ("canRedo", "()Z", "GetCanRedoHandler")]
		public virtual unsafe bool CanRedo ()
		{
			// Calls the Java canRedo and returns its boolean without change.
			const string __id = "canRedo.()Z";
			return _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
		}

		static Delegate? cb_canUndo;
#pragma warning disable 0169
		static Delegate GetCanUndoHandler ()
		{
			if (cb_canUndo == null)
				cb_canUndo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_CanUndo);
			return cb_canUndo;
		}

		static bool n_CanUndo (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.CanUndo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='canUndo' and count(parameter)=0]"
		[Register ("canUndo", "()Z", "GetCanUndoHandler")]
		public virtual unsafe bool CanUndo ()
		{
			// Calls the Java canUndo and returns its boolean without change.
			const string __id = "canUndo.()Z";
			return _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
		}

		static Delegate? cb_charAt_I;
#pragma warning disable 0169
		static Delegate GetCharAt_IHandler ()
		{
			if (cb_charAt_I == null)
				cb_charAt_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_C) n_CharAt_I);
			return cb_charAt_I;
		}

		/// <summary>
		/// Routes a Java charAt call to the managed CharAt, so the Java side sees a C# override
		/// when there is one.
		/// </summary>
		static char n_CharAt_I (IntPtr jnienv, IntPtr native__this, int charOffset)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.CharAt (charOffset);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='charAt' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("charAt", "(I)C", "GetCharAt_IHandler")]
		public virtual unsafe char CharAt (int charOffset)
		{
			const string __id = "charAt.(I)C";
			// A single int argument is packed into a one-slot stack buffer, matching the "(I)C"
			// signature.
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			return _members.InstanceMethods.InvokeVirtualCharMethod (__id, this, __args);
		}

		static Delegate? cb_clearSpans;
#pragma warning disable 0169
		static Delegate GetClearSpansHandler ()
		{
			if (cb_clearSpans == null)
				cb_clearSpans = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_ClearSpans);
			return cb_clearSpans;
		}

		static void n_ClearSpans (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.ClearSpans ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='clearSpans' and count(parameter)=0]"
		[Register ("clearSpans", "()V", "GetClearSpansHandler")]
		public virtual unsafe void ClearSpans ()
		{
			// Calls the Java clearSpans. It sends no data, and any change happens on the Java
			// side.
			const string __id = "clearSpans.()V";
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		static Delegate? cb_delete_IIJZ;
#pragma warning disable 0169
		static Delegate GetDelete_IIJZHandler ()
		{
			if (cb_delete_IIJZ == null)
				cb_delete_IIJZ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIIJZ_V) n_Delete_IIJZ);
			return cb_delete_IIJZ;
		}

		/// <summary>
		/// Passes all four primitive values through unchanged, so offsets and the timestamp reach
		/// the managed override exactly as Java sent them.
		/// </summary>
		static void n_Delete_IIJZ (IntPtr jnienv, IntPtr native__this, int charOffset, int totalChars, long timestamp, bool undoable)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.Delete (charOffset, totalChars, timestamp, undoable);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='delete' and count(parameter)=4 and parameter[1][@type='int'] and parameter[2][@type='int'] and parameter[3][@type='long'] and parameter[4][@type='boolean']]"
		[Register ("delete", "(IIJZ)V", "GetDelete_IIJZHandler")]
		public virtual unsafe void Delete (int charOffset, int totalChars, long timestamp, bool undoable)
		{
			const string __id = "delete.(IIJZ)V";
			// The slots must follow the signature order: offset and count as int, timestamp as
			// long (J), and undoable as boolean (Z). Swapping slots would send values into the
			// wrong parameters.
			JniArgumentValue* __args = stackalloc JniArgumentValue [4];
			__args [0] = new JniArgumentValue (charOffset);
			__args [1] = new JniArgumentValue (totalChars);
			__args [2] = new JniArgumentValue (timestamp);
			__args [3] = new JniArgumentValue (undoable);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		static Delegate? cb_endBatchEdit;
#pragma warning disable 0169
		static Delegate GetEndBatchEditHandler ()
		{
			if (cb_endBatchEdit == null)
				cb_endBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_EndBatchEdit);
			return cb_endBatchEdit;
		}

		static void n_EndBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.EndBatchEdit ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='endBatchEdit' and count(parameter)=0]"
		[Register ("endBatchEdit", "()V", "GetEndBatchEditHandler")]
		public virtual unsafe void EndBatchEdit ()
		{
			// Calls the Java endBatchEdit, which closes a batch opened by BeginBatchEdit.
			const string __id = "endBatchEdit.()V";
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		static Delegate? cb_findLineNumber_I;
#pragma warning disable 0169
		static Delegate GetFindLineNumber_IHandler ()
		{
			if (cb_findLineNumber_I == null)
				cb_findLineNumber_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_FindLineNumber_I);
			return cb_findLineNumber_I;
		}

		static int n_FindLineNumber_I (IntPtr jnienv, IntPtr native__this, int charOffset)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.FindLineNumber (charOffset);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='findLineNumber' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("findLineNumber", "(I)I", "GetFindLineNumber_IHandler")]
		public virtual unsafe int FindLineNumber (int charOffset)
		{
			// Sends a character offset to the Java findLineNumber and returns its int result.
			const string __id = "findLineNumber.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='gapSize' and count(parameter)=0]"
		[Register ("gapSize", "()I", "")]
		protected unsafe int GapSize ()
		{
			// Non-virtual and protected, so only subclasses can call it, and overriding it from C#
			// has no effect on Java callers.
			const string __id = "gapSize.()I";
			return _members.InstanceMethods.InvokeNonvirtualInt32Method (__id, this, null);
		}

		static Delegate? cb_getLine_I;
#pragma warning disable 0169
		static Delegate GetGetLine_IHandler ()
		{
			if (cb_getLine_I == null)
				cb_getLine_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_L) n_GetLine_I);
			return cb_getLine_I;
		}

		static IntPtr n_GetLine_I (IntPtr jnienv, IntPtr native__this, int lineNumber)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// NewString creates a Java string local reference from the managed result, and that
			// reference is returned to the JNI caller.
			return JNIEnv.NewString (__this.GetLine (lineNumber));
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='getLine' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getLine", "(I)Ljava/lang/String;", "GetGetLine_IHandler")]
		public virtual unsafe string? GetLine (int lineNumber)
		{
			const string __id = "getLine.(I)Ljava/lang/String;";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (lineNumber);
			var __v = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
			// Converts the returned Java string into a .NET string and releases the local
			// reference. The result is null when Java returns null.
			return JNIEnv.GetString (__v.Handle, JniHandleOwnership.TransferLocalRef);
		}

		static Delegate? cb_getLineOffset_I;
#pragma warning disable 0169
		static Delegate GetGetLineOffset_IHandler ()
		{
			if (cb_getLineOffset_I == null)
				cb_getLineOffset_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_GetLineOffset_I);
			return cb_getLineOffset_I;
		}

		static int n_GetLineOffset_I (IntPtr jnienv, IntPtr native__this, int lineNumber)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetLineOffset (lineNumber);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='getLineOffset' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getLineOffset", "(I)I", "GetGetLineOffset_IHandler")]
		public virtual unsafe int GetLineOffset (int lineNumber)
		{
			const string __id = "getLineOffset.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (lineNumber);
			// Sends a line number to the Java getLineOffset and returns its int result. Any range
			// checking is done in Java.
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
		}

		static Delegate? cb_getLineSize_I;
#pragma warning disable 0169
		static Delegate GetGetLineSize_IHandler ()
		{
			if (cb_getLineSize_I == null)
				cb_getLineSize_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_GetLineSize_I);
			return cb_getLineSize_I;
		}

		static int n_GetLineSize_I (IntPtr jnienv, IntPtr native__this, int lineNumber)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetLineSize (lineNumber);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='getLineSize' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getLineSize", "(I)I", "GetGetLineSize_IHandler")]
		public virtual unsafe int GetLineSize (int lineNumber)
		{
			const string __id = "getLineSize.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (lineNumber);
			// Sends a line number to the Java getLineSize and returns its int result unchanged.
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
		}

		static Delegate? cb_growBufferBy_I;
#pragma warning disable 0169
		static Delegate GetGrowBufferBy_IHandler ()
		{
			if (cb_growBufferBy_I == null)
				cb_growBufferBy_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_V) n_GrowBufferBy_I);
			return cb_growBufferBy_I;
		}

		static void n_GrowBufferBy_I (IntPtr jnienv, IntPtr native__this, int minIncrement)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.GrowBufferBy (minIncrement);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='growBufferBy' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("growBufferBy", "(I)V", "GetGrowBufferBy_IHandler")]
		protected virtual unsafe void GrowBufferBy (int minIncrement)
		{
			// Protected and virtual with a connector, so Java calls to growBufferBy reach a C#
			// override. The argument is passed without any validation.
			const string __id = "growBufferBy.(I)V";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (minIncrement);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		static Delegate? cb_initGap_I;
#pragma warning disable 0169
		static Delegate GetInitGap_IHandler ()
		{
			if (cb_initGap_I == null)
				cb_initGap_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_V) n_InitGap_I);
			return cb_initGap_I;
		}

		static void n_InitGap_I (IntPtr jnienv, IntPtr native__this, int contentsLength)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.InitGap (contentsLength);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='initGap' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("initGap", "(I)V", "GetInitGap_IHandler")]
		protected virtual unsafe void InitGap (int contentsLength)
		{
			// Protected and overridable in the same way as GrowBufferBy. It forwards
			// contentsLength to the Java initGap.
			const string __id = "initGap.(I)V";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (contentsLength);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		static Delegate? cb_insert_arrayCIJZ;
#pragma warning disable 0169
		static Delegate GetInsert_arrayCIJZHandler ()
		{
			if (cb_insert_arrayCIJZ == null)
				cb_insert_arrayCIJZ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLIJZ_V) n_Insert_arrayCIJZ);
			return cb_insert_arrayCIJZ;
		}

		static void n_Insert_arrayCIJZ (IntPtr jnienv, IntPtr native__this, IntPtr native_c, int charOffset, long timestamp, bool undoable)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Copies the Java char[] into a new managed array before the managed Insert runs. The
			// result is null when Java passed null.
			var c = (char[]?) JNIEnv.GetArray (native_c, JniHandleOwnership.DoNotTransfer, typeof (char));
			// The ! suppresses the nullable warning only, so a null array from Java still reaches
			// Insert as null.
			__this.Insert (c!, charOffset, timestamp, undoable);
			// Copies the managed array back into the Java array after the call, so any change the
			// override made to its elements is visible to the Java caller.
			if (c != null)
				JNIEnv.CopyArray (c, native_c);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='insert' and count(parameter)=4 and parameter[1][@type='char[]'] and parameter[2][@type='int'] and parameter[3][@type='long'] and parameter[4][@type='boolean']]"
		[Register ("insert", "([CIJZ)V", "GetInsert_arrayCIJZHandler")]
		public virtual unsafe void Insert (char[] c, int charOffset, long timestamp, bool undoable)
		{
			const string __id = "insert.([CIJZ)V";
			// Allocates a Java char[] and copies every managed element into it. The Java method
			// works on that copy, not on the managed array.
			IntPtr native_c = JNIEnv.NewArray (c);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [4];
				__args [0] = new JniArgumentValue (native_c);
				__args [1] = new JniArgumentValue (charOffset);
				__args [2] = new JniArgumentValue (timestamp);
				__args [3] = new JniArgumentValue (undoable);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// When the Java method changes the array it was given, those changes are copied
				// back into the caller's managed array after the call. The local reference is then
				// deleted.
				if (c != null) {
					JNIEnv.CopyArray (native_c, c);
					JNIEnv.DeleteLocalRef (native_c);
				}
				// Keeps the managed array reachable until the copy back has finished.
				global::System.GC.KeepAlive (c);
			}
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='isBeforeGap' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("isBeforeGap", "(I)Z", "")]
		protected unsafe bool IsBeforeGap (int i)
		{
			// Non-virtual and protected. It sends an int index to the Java isBeforeGap and returns
			// its boolean.
			const string __id = "isBeforeGap.(I)Z";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (i);
			return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='isValid' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("isValid", "(I)Z", "")]
		public unsafe bool IsValid (int charOffset)
		{
			// Public but non-virtual, so this check cannot be replaced from C#. It returns
			// whatever the Java isValid decides for the offset.
			const string __id = "isValid.(I)Z";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
		}

		static Delegate? cb_length;
#pragma warning disable 0169
		static Delegate GetLengthHandler ()
		{
			if (cb_length == null)
				cb_length = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_Length);
			return cb_length;
		}

		static int n_Length (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Routes a Java length call to the managed virtual Length, which GetEnumerator below
			// also calls on every step.
			return __this.Length ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='length' and count(parameter)=0]"
		[Register ("length", "()I", "GetLengthHandler")]
		public virtual unsafe int Length ()
		{
			// Calls the Java length. This method implements the Length member of ICharSequence.
			const string __id = "length.()I";
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='logicalToRealIndex' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("logicalToRealIndex", "(I)I", "")]
		protected unsafe int LogicalToRealIndex (int i)
		{
			// Non-virtual and protected. It converts an index by calling the Java
			// logicalToRealIndex, and RealToLogicalIndex calls the matching Java method for the
			// other direction.
			const string __id = "logicalToRealIndex.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (i);
			return _members.InstanceMethods.InvokeNonvirtualInt32Method (__id, this, __args);
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='memoryNeeded' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("memoryNeeded", "(I)I", "")]
		public static unsafe int MemoryNeeded (int textSize)
		{
			// Static, so it needs no instance and calls the Java static memoryNeeded through
			// StaticMethods.
			const string __id = "memoryNeeded.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (textSize);
			return _members.StaticMethods.InvokeInt32Method (__id, __args);
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='realToLogicalIndex' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("realToLogicalIndex", "(I)I", "")]
		protected unsafe int RealToLogicalIndex (int i)
		{
			// Non-virtual and protected. It calls the Java realToLogicalIndex with the given index
			// and returns its int result.
			const string __id = "realToLogicalIndex.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (i);
			return _members.InstanceMethods.InvokeNonvirtualInt32Method (__id, this, __args);
		}

		static Delegate? cb_redo;
#pragma warning disable 0169
		static Delegate GetRedoHandler ()
		{
			if (cb_redo == null)
				cb_redo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_Redo);
			return cb_redo;
		}

		static int n_Redo (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Redo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='redo' and count(parameter)=0]"
		[Register ("redo", "()I", "GetRedoHandler")]
		public virtual unsafe int Redo ()
		{
			// Calls the Java redo and returns its int result. What the value means is decided on
			// the Java side.
			const string __id = "redo.()I";
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
		}

		static Delegate? cb_setBuffer_arrayC;
#pragma warning disable 0169
		static Delegate GetSetBuffer_arrayCHandler ()
		{
			if (cb_setBuffer_arrayC == null)
				cb_setBuffer_arrayC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetBuffer_arrayC);
			return cb_setBuffer_arrayC;
		}

		static void n_SetBuffer_arrayC (IntPtr jnienv, IntPtr native__this, IntPtr native_newBuffer)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Copies the incoming Java char[] into a managed array, which is null when Java passed
			// null, before the managed SetBuffer runs.
			var newBuffer = (char[]?) JNIEnv.GetArray (native_newBuffer, JniHandleOwnership.DoNotTransfer, typeof (char));
			__this.SetBuffer (newBuffer!);
			// Copies the managed array back into the Java array after the call, so changes the
			// override made to its elements reach the Java caller.
			if (newBuffer != null)
				JNIEnv.CopyArray (newBuffer, native_newBuffer);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='setBuffer' and count(parameter)=1 and parameter[1][@type='char[]']]"
		[Register ("setBuffer", "([C)V", "GetSetBuffer_arrayCHandler")]
		public virtual unsafe void SetBuffer (char[] newBuffer)
		{
			const string __id = "setBuffer.([C)V";
			// Copies newBuffer into a fresh Java array. The Java method receives that copy, not
			// the managed array.
			IntPtr native_newBuffer = JNIEnv.NewArray (newBuffer);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_newBuffer);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// Copies the Java array back into newBuffer after the call, then deletes the local
				// reference. Both steps are skipped when newBuffer is null.
				if (newBuffer != null) {
					JNIEnv.CopyArray (native_newBuffer, newBuffer);
					JNIEnv.DeleteLocalRef (native_newBuffer);
				}
				global::System.GC.KeepAlive (newBuffer);
			}
		}

		static Delegate? cb_setBuffer_arrayCII;
#pragma warning disable 0169
		static Delegate GetSetBuffer_arrayCIIHandler ()
		{
			if (cb_setBuffer_arrayCII == null)
				cb_setBuffer_arrayCII = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLII_V) n_SetBuffer_arrayCII);
			return cb_setBuffer_arrayCII;
		}

		static void n_SetBuffer_arrayCII (IntPtr jnienv, IntPtr native__this, IntPtr native_newBuffer, int textSize, int lineCount)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			var newBuffer = (char[]?) JNIEnv.GetArray (native_newBuffer, JniHandleOwnership.DoNotTransfer, typeof (char));
			__this.SetBuffer (newBuffer!, textSize, lineCount);
			if (newBuffer != null)
				JNIEnv.CopyArray (newBuffer, native_newBuffer);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='setBuffer' and count(parameter)=3 and parameter[1][@type='char[]'] and parameter[2][@type='int'] and parameter[3][@type='int']]"
		[Register ("setBuffer", "([CII)V", "GetSetBuffer_arrayCIIHandler")]
		public virtual unsafe void SetBuffer (char[] newBuffer, int textSize, int lineCount)
		{
			// Same copy-in and copy-back handling as the one-argument SetBuffer, with textSize and
			// lineCount passed as two extra int slots in that order.
			const string __id = "setBuffer.([CII)V";
			IntPtr native_newBuffer = JNIEnv.NewArray (newBuffer);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [3];
				__args [0] = new JniArgumentValue (native_newBuffer);
				__args [1] = new JniArgumentValue (textSize);
				__args [2] = new JniArgumentValue (lineCount);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				if (newBuffer != null) {
					JNIEnv.CopyArray (native_newBuffer, newBuffer);
					JNIEnv.DeleteLocalRef (native_newBuffer);
				}
				global::System.GC.KeepAlive (newBuffer);
			}
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='shiftGapLeft' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("shiftGapLeft", "(I)V", "")]
		protected unsafe void ShiftGapLeft (int newGapStart)
		{
			// Non-virtual and protected. It passes newGapStart to the Java shiftGapLeft and
			// returns nothing.
			const string __id = "shiftGapLeft.(I)V";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (newGapStart);
			_members.InstanceMethods.InvokeNonvirtualVoidMethod (__id, this, __args);
		}

		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='shiftGapRight' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("shiftGapRight", "(I)V", "")]
		protected unsafe void ShiftGapRight (int newGapEnd)
		{
			// Non-virtual and protected. It passes newGapEnd to the Java shiftGapRight, which
			// pairs with ShiftGapLeft.
			const string __id = "shiftGapRight.(I)V";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (newGapEnd);
			_members.InstanceMethods.InvokeNonvirtualVoidMethod (__id, this, __args);
		}

		static Delegate? cb_subSequence_II;
#pragma warning disable 0169
		static Delegate GetSubSequence_IIHandler ()
		{
			if (cb_subSequence_II == null)
				cb_subSequence_II = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPII_L) n_SubSequence_II);
			return cb_subSequence_II;
		}

		static IntPtr n_SubSequence_II (IntPtr jnienv, IntPtr native__this, int charOffset, int maxChars)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Converts the ICharSequence returned by the managed override into a Java local
			// reference for the JNI caller.
			return global::Android.Runtime.CharSequence.ToLocalJniHandle (__this.SubSequenceFormatted (charOffset, maxChars));
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='subSequence' and count(parameter)=2 and parameter[1][@type='int'] and parameter[2][@type='int']]"
		[Register ("subSequence", "(II)Ljava/lang/CharSequence;", "GetSubSequence_IIHandler")]
		public virtual unsafe global::Java.Lang.ICharSequence? SubSequenceFormatted (int charOffset, int maxChars)
		{
			// Bound to the Java subSequence with arguments (charOffset, maxChars). It is the
			// ICharSequence SubSequenceFormatted member, and it returns a Java CharSequence, not a
			// .NET string.
			const string __id = "subSequence.(II)Ljava/lang/CharSequence;";
			JniArgumentValue* __args = stackalloc JniArgumentValue [2];
			__args [0] = new JniArgumentValue (charOffset);
			__args [1] = new JniArgumentValue (maxChars);
			var __v = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
			// TransferLocalRef gives the wrapper ownership of the reference. When Java returns
			// null, the result is null.
			return global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (__v.Handle, JniHandleOwnership.TransferLocalRef);
		}

		/// <summary>
		/// Calls SubSequenceFormatted and converts its result to a .NET string, or returns null
		/// when the sequence is null. Because SubSequenceFormatted is virtual, a C# override also
		/// changes this result.
		/// </summary>
		public string? SubSequence (int charOffset, int maxChars) {
			var cs = SubSequenceFormatted (charOffset, maxChars);
			return cs?.ToString ();
		}
		/// <summary>
		/// Caches the marshalling delegate for undo, filled on the first request in the same way as
		/// the other cb_ fields.
		/// </summary>
		static Delegate? cb_undo;
#pragma warning disable 0169
		static Delegate GetUndoHandler ()
		{
			if (cb_undo == null)
				cb_undo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_Undo);
			return cb_undo;
		}

		static int n_Undo (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<TextBuffer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Routes a Java undo call to the managed virtual Undo, so a C# override answers it.
			return __this.Undo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='TextBuffer']/method[@name='undo' and count(parameter)=0]"
		[Register ("undo", "()I", "GetUndoHandler")]
		public virtual unsafe int Undo ()
		{
			// Calls the Java undo and returns its int result unchanged, like Redo.
			const string __id = "undo.()I";
			return _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
		}

		/// <summary>
		/// The non-generic IEnumerable form reuses the char enumerator below.
		/// </summary>
		global::System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => GetEnumerator();
		/// <summary>
		/// Walks the text one character at a time by offset, so foreach and LINQ work on the buffer
		/// without copying it first.
		/// </summary>
		public global::System.Collections.Generic.IEnumerator<char> GetEnumerator()
		{
			// Length() is called again on every step, so each character costs two JNI calls. For
			// example, a length of 3 gives four Length calls and three CharAt calls, and an empty
			// buffer gives one Length call and yields nothing. An edit made during enumeration
			// changes where the loop stops.
			for (int i = 0; i < Length(); i++) {
				yield return CharAt(i);
			}
		}
	}
}
