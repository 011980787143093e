/*
 * Makes the Java class rentevia/code/DocumentProvider usable from C#: a document with rows, lines,
 * spans, word wrap, batch edits, undo/redo, insertion and deletion, character reads and a
 * hasNext/next cursor. Each managed member forwards its arguments through JNI to the Java method
 * whose name and signature it carries, using the shared static _members table to look up and cache
 * method IDs. Calls also run the other way: each virtual member has a static connector method and
 * a lazily cached delegate that Java calls, which finds the managed peer and calls the managed
 * virtual member, so overrides in managed subclasses are used. All document state lives in the
 * Java object; the managed side keeps only the peer handle and the static caches.
 */
#pragma warning disable 1591

using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']"
	[global::Android.Runtime.Register ("rentevia/code/DocumentProvider", DoNotGenerateAcw=true)]
	public class DocumentProvider : global::Java.Lang.Object, global::Java.Lang.ICharSequence, global::System.Collections.Generic.IEnumerable<char>, global::System.Collections.IEnumerable {
		/// <summary>
		/// Binding for the Java class rentevia/code/DocumentProvider. DoNotGenerateAcw means no
		/// Java callable wrapper is generated for this type itself. Each virtual member names a
		/// connector, so that a managed subclass overriding it is called back from Java. The type
		/// also serves as ICharSequence and as IEnumerable&lt;char&gt;, built on Length and CharAt.
		/// </summary>
		internal static new IntPtr class_ref {
			// Returns the JNI class reference held by _members, the same handle that
			// ThresholdClass returns.
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			// Hands the base class this type's member table, so base calls resolve against
			// rentevia/code/DocumentProvider.
			get { return _members; }
		}

		/// <summary>
		/// Together with ThresholdType, tells the Java.Lang.Object base class which Java class and
		/// managed type this binding level stands for.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		/// <summary>
		/// The managed type registered with _members, which is DocumentProvider itself rather than
		/// the runtime type of the instance.
		/// </summary>
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}
		
		/// <summary>
		/// Used by the runtime to wrap a Java object that already exists; transfer says whether
		/// this wrapper takes over javaReference or leaves it with the caller.
		/// </summary>
		protected DocumentProvider (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}
		
		/// <summary>
		/// One table per class, keyed by the JNI class name and the managed type; every __id string
		/// in this class is a key into its method caches.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/DocumentProvider", typeof (DocumentProvider));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/constructor[@name='DocumentProvider' and count(parameter)=1 and parameter[1][@type='rentevia.code.Document']]"
		[global::Android.Runtime.Register (".ctor", "(Lrentevia/code/Document;)V", "")]
		public unsafe DocumentProvider (global::Rentevia.Code.Document doc)
			: base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A nonzero Handle means a Java peer is already attached, for example when Java
			// created the object first, so creating a second Java object must be skipped.
			if (Handle != IntPtr.Zero)
				return;

			try {
				// One JNI argument slot on the stack; a null doc is sent as a null Java reference.
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue ((doc == null) ? IntPtr.Zero : ((global::Java.Lang.Object) doc).Handle);
				// GetType() rather than typeof(DocumentProvider) is passed so that, for a managed
				// subclass, the subclass's own Java type is the one created with this constructor
				// signature.
				var __r = _members.InstanceMethods.StartCreateInstance ("(Lrentevia/code/Document;)V", GetType (), __args);
				// The handle must be set before FinishCreateInstance, so that any callback into
				// managed code during Java construction finds this instance. TransferLocalRef
				// hands the local reference over to the peer.
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				// Completes construction with the same signature and arguments given to
				// StartCreateInstance; the two calls must match.
				_members.InstanceMethods.FinishCreateInstance ("(Lrentevia/code/Document;)V", this, __args);
			} finally {
				// Keeps doc reachable until the call is over, since __args holds only its raw
				// handle, which a collected wrapper could release.
				global::System.GC.KeepAlive (doc);
			}
		}

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/constructor[@name='DocumentProvider' and count(parameter)=1 and parameter[1][@type='rentevia.code.Document.TextFieldMetrics']]"
		[global::Android.Runtime.Register (".ctor", "(Lrentevia/code/Document$TextFieldMetrics;)V", "")]
		public unsafe DocumentProvider (global::Rentevia.Code.Document.ITextFieldMetrics? metrics)
			: base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Same construction sequence as the Document overload, with the Java constructor that
			// takes a Document$TextFieldMetrics.
			if (Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// The interface is cast to Java.Lang.Object to reach its handle; an implementation
				// that does not derive from Java.Lang.Object makes this cast throw
				// InvalidCastException.
				__args [0] = new JniArgumentValue ((metrics == null) ? IntPtr.Zero : ((global::Java.Lang.Object) metrics).Handle);
				var __r = _members.InstanceMethods.StartCreateInstance ("(Lrentevia/code/Document$TextFieldMetrics;)V", GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Lrentevia/code/Document$TextFieldMetrics;)V", this, __args);
			} finally {
				global::System.GC.KeepAlive (metrics);
			}
		}

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/constructor[@name='DocumentProvider' and count(parameter)=1 and parameter[1][@type='rentevia.code.DocumentProvider']]"
		[global::Android.Runtime.Register (".ctor", "(Lrentevia/code/DocumentProvider;)V", "")]
		public unsafe DocumentProvider (global::Rentevia.Code.DocumentProvider? rhs)
			: base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Constructs a new Java object from another DocumentProvider; what is taken over from
			// rhs is decided by the Java constructor.
			if (Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null rhs is passed to Java as a null reference, not rejected here.
				__args [0] = new JniArgumentValue ((rhs == null) ? IntPtr.Zero : ((global::Java.Lang.Object) rhs).Handle);
				var __r = _members.InstanceMethods.StartCreateInstance ("(Lrentevia/code/DocumentProvider;)V", GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Lrentevia/code/DocumentProvider;)V", this, __args);
			} finally {
				global::System.GC.KeepAlive (rhs);
			}
		}

		/// <summary>
		/// Cached connector delegate, shared by all instances and created on first request.
		/// </summary>
		static Delegate? cb_hasNext;
#pragma warning disable 0169
		/// <summary>
		/// Named by the Register attribute on HasNext; the runtime calls it by that name when
		/// binding Java's native hasNext for a managed subclass. Warning 0169 is silenced because
		/// nothing in C# refers to these members directly.
		/// </summary>
		static Delegate GetHasNextHandler ()
		{
			if (cb_hasNext == null)
				cb_hasNext = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_HasNext);
			return cb_hasNext;
		}

		/// <summary>
		/// Entry point from Java. GetObject maps the Java this reference to its existing managed
		/// peer; DoNotTransfer because the reference belongs to the JNI caller.
		/// </summary>
		static bool n_HasNext (IntPtr jnienv, IntPtr native__this)
		{
			// The result is forced non-null with !, since Java only calls here on an object that
			// has a managed peer.
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.HasNext;
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='hasNext' and count(parameter)=0]"
		public virtual unsafe bool HasNext {
			// Ties this getter to Java hasNext()Z and names the connector that Java's override
			// calls into.
			[Register ("hasNext", "()Z", "GetHasNextHandler")]
			get {
				// Method name plus JNI signature, the key under which _members finds and caches
				// the Java method ID.
				const string __id = "hasNext.()Z";
			
				// _members picks virtual or non-virtual Java dispatch from the runtime type, so a
				// managed override that calls base reaches the Java code rather than looping back
				// through n_HasNext.
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
				return __rm;
			}
		}

		/// <summary>
		/// Delegate cache for the isBatchEdit connector, filled by GetIsBatchEditHandler.
		/// </summary>
		static Delegate? cb_isBatchEdit;
#pragma warning disable 0169
		static Delegate GetIsBatchEditHandler ()
		{
			if (cb_isBatchEdit == null)
				cb_isBatchEdit = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsBatchEdit);
			return cb_isBatchEdit;
		}

		/// <summary>
		/// Java-side entry that reads the managed IsBatchEdit, so a managed override's value is
		/// what Java sees.
		/// </summary>
		static bool n_IsBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.IsBatchEdit;
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='isBatchEdit' and count(parameter)=0]"
		public virtual unsafe bool IsBatchEdit {
			// Binds the getter to isBatchEdit()Z; the flag is read from the Java object each time
			// and not stored on the managed side.
			[Register ("isBatchEdit", "()Z", "GetIsBatchEditHandler")]
			get {
				const string __id = "isBatchEdit.()Z";
			
				// No arguments, so null is passed in place of an argument array.
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
				return __rm;
			}
		}

		/// <summary>
		/// Delegate cache for the getRowCount connector.
		/// </summary>
		static Delegate? cb_getRowCount;
#pragma warning disable 0169
		static Delegate GetGetRowCountHandler ()
		{
			if (cb_getRowCount == null)
				cb_getRowCount = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_GetRowCount);
			return cb_getRowCount;
		}

		/// <summary>
		/// Gives Java the int from the managed RowCount getter, so an override in a subclass
		/// decides the count.
		/// </summary>
		static int n_GetRowCount (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.RowCount;
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='getRowCount' and count(parameter)=0]"
		public virtual unsafe int RowCount {
			// Binds the getter to getRowCount()I; each read is a fresh JNI call.
			[Register ("getRowCount", "()I", "GetGetRowCountHandler")]
			get {
				const string __id = "getRowCount.()I";
			
				var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
				return __rm;
			}
		}

		/// <summary>
		/// Delegate cache for the getSpans connector.
		/// </summary>
		static Delegate? cb_getSpans;
#pragma warning disable 0169
		static Delegate GetGetSpansHandler ()
		{
			if (cb_getSpans == null)
				cb_getSpans = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetSpans);
			return cb_getSpans;
		}

		/// <summary>
		/// Java expects a java.util.List back, so the managed list is turned into a local JNI
		/// reference that Java then owns.
		/// </summary>
		static IntPtr n_GetSpans (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// ToLocalJniHandle makes a Java List reference from the IList<Pair> returned by the
			// managed getter.
			return global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.ToLocalJniHandle (__this.Spans);
		}
#pragma warning restore 0169

		/// <summary>
		/// Delegate cache for the setSpans connector; the name carries the Java parameter type.
		/// </summary>
		static Delegate? cb_setSpans_Ljava_util_List_;
#pragma warning disable 0169
		static Delegate GetSetSpans_Ljava_util_List_Handler ()
		{
			if (cb_setSpans_Ljava_util_List_ == null)
				cb_setSpans_Ljava_util_List_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetSpans_Ljava_util_List_);
			return cb_setSpans_Ljava_util_List_;
		}

		/// <summary>
		/// Java-side entry for setSpans: wraps the incoming Java list and hands it to the managed
		/// setter.
		/// </summary>
		static void n_SetSpans_Ljava_util_List_ (IntPtr jnienv, IntPtr native__this, IntPtr native_spans)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// DoNotTransfer leaves native_spans owned by the JNI caller; the wrapper only views
			// it.
			global::System.Collections.Generic.IList<global::Rentevia.Code.Pair>? spans = global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.FromJniHandle (native_spans, JniHandleOwnership.DoNotTransfer);
			__this.Spans = spans!;
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='getSpans' and count(parameter)=0]"
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='setSpans' and count(parameter)=1 and parameter[1][@type='java.util.List']]"
		public virtual unsafe global::System.Collections.Generic.IList<global::Rentevia.Code.Pair> Spans {
			// getSpans and setSpans are joined into one managed property; each accessor has its
			// own Register attribute and connector.
			[Register ("getSpans", "()Ljava/util/List;", "GetGetSpansHandler")]
			get {
				const string __id = "getSpans.()Ljava/util/List;";
			
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// TransferLocalRef hands the returned local reference to the JavaList wrapper; the
				// ! declares the result non-null even though Java may return null.
				return global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.FromJniHandle (__rm.Handle, JniHandleOwnership.TransferLocalRef)!;
			}
			// Binds the setter to setSpans(Ljava/util/List;)V.
			[Register ("setSpans", "(Ljava/util/List;)V", "GetSetSpans_Ljava_util_List_Handler")]
			set {
				const string __id = "setSpans.(Ljava/util/List;)V";
			
				// The managed list is turned into a Java List local reference before the call,
				// because JNI takes only Java references.
				IntPtr native_spans = global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.ToLocalJniHandle (value);
				try {
					JniArgumentValue* __args = stackalloc JniArgumentValue [1];
					__args [0] = new JniArgumentValue (native_spans);
					_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
				} finally {
					// The local reference is released in finally, so it is freed even if the Java
					// method throws.
					global::Android.Runtime.JNIEnv.DeleteLocalRef (native_spans);
					// Keeps value reachable until the Java call has returned.
					global::System.GC.KeepAlive (value);
				}
			}
		}

		/// <summary>
		/// Delegate cache for the isWordWrap connector.
		/// </summary>
		static Delegate? cb_isWordWrap;
#pragma warning disable 0169
		static Delegate GetIsWordWrapHandler ()
		{
			if (cb_isWordWrap == null)
				cb_isWordWrap = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsWordWrap);
			return cb_isWordWrap;
		}

		/// <summary>
		/// Gives Java the value of the managed WordWrap getter.
		/// </summary>
		static bool n_IsWordWrap (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.WordWrap;
		}
#pragma warning restore 0169

		/// <summary>
		/// Delegate cache for the setWordWrap connector; the _Z suffix follows the boolean
		/// parameter in the Java signature.
		/// </summary>
		static Delegate? cb_setWordWrap_Z;
#pragma warning disable 0169
		static Delegate GetSetWordWrap_ZHandler ()
		{
			if (cb_setWordWrap_Z == null)
				cb_setWordWrap_Z = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPZ_V) n_SetWordWrap_Z);
			return cb_setWordWrap_Z;
		}

		/// <summary>
		/// Passes Java's boolean argument to the managed WordWrap setter, so an override in a
		/// subclass receives it.
		/// </summary>
		static void n_SetWordWrap_Z (IntPtr jnienv, IntPtr native__this, bool enable)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.WordWrap = enable;
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='isWordWrap' and count(parameter)=0]"
		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='setWordWrap' and count(parameter)=1 and parameter[1][@type='boolean']]"
		public virtual unsafe bool WordWrap {
			// isWordWrap and setWordWrap are joined into one managed property, each accessor bound
			// to its own Java method.
			[Register ("isWordWrap", "()Z", "GetIsWordWrapHandler")]
			get {
				const string __id = "isWordWrap.()Z";
			
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
				return __rm;
			}
			// Binds the setter to setWordWrap(Z)V.
			[Register ("setWordWrap", "(Z)V", "GetSetWordWrap_ZHandler")]
			set {
				const string __id = "setWordWrap.(Z)V";
			
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// The bool is packed as a JNI boolean; no reference is made, so nothing needs
				// freeing afterwards.
				__args [0] = new JniArgumentValue (value);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			}
		}

		/// <summary>
		/// Delegate cache for the analyzeWordWrap connector.
		/// </summary>
		static Delegate? cb_analyzeWordWrap;
#pragma warning disable 0169
		static Delegate GetAnalyzeWordWrapHandler ()
		{
			if (cb_analyzeWordWrap == null)
				cb_analyzeWordWrap = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_AnalyzeWordWrap);
			return cb_analyzeWordWrap;
		}

		/// <summary>
		/// Java-side entry that runs the managed AnalyzeWordWrap, which may be overridden.
		/// </summary>
		static void n_AnalyzeWordWrap (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.AnalyzeWordWrap ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='analyzeWordWrap' and count(parameter)=0]"
		[Register ("analyzeWordWrap", "()V", "GetAnalyzeWordWrapHandler")]
		public virtual unsafe void AnalyzeWordWrap ()
		{
			// No parameters and no result; all of the work happens in the Java method.
			const string __id = "analyzeWordWrap.()V";
			
			// Any exception thrown in Java surfaces here as a managed exception.
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		/// <summary>
		/// Delegate cache for the beginBatchEdit connector.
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
		/// Java-side entry into the managed BeginBatchEdit.
		/// </summary>
		static void n_BeginBatchEdit (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.BeginBatchEdit ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='beginBatchEdit' and count(parameter)=0]"
		[Register ("beginBatchEdit", "()V", "GetBeginBatchEditHandler")]
		public virtual unsafe void BeginBatchEdit ()
		{
			// Maps to beginBatchEdit()V. Whether calls must pair with EndBatchEdit is decided by
			// the Java class; IsBatchEdit reads the resulting state.
			const string __id = "beginBatchEdit.()V";
			
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		/// <summary>
		/// Delegate cache for the canRedo connector.
		/// </summary>
		static Delegate? cb_canRedo;
#pragma warning disable 0169
		static Delegate GetCanRedoHandler ()
		{
			if (cb_canRedo == null)
				cb_canRedo = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_CanRedo);
			return cb_canRedo;
		}

		/// <summary>
		/// Java-side entry that returns the managed CanRedo result.
		/// </summary>
		static bool n_CanRedo (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.CanRedo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='canRedo' and count(parameter)=0]"
		[Register ("canRedo", "()Z", "GetCanRedoHandler")]
		public virtual unsafe bool CanRedo ()
		{
			// Maps to canRedo()Z; read it before calling Redo if the caller needs to know whether
			// there is anything to redo.
			const string __id = "canRedo.()Z";
			
			var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the canUndo connector.
		/// </summary>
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.CanUndo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='canUndo' and count(parameter)=0]"
		[Register ("canUndo", "()Z", "GetCanUndoHandler")]
		public virtual unsafe bool CanUndo ()
		{
			// Maps to canUndo()Z; the answer comes from the Java object, not from managed state.
			const string __id = "canUndo.()Z";
			
			var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the charAt connector, the ICharSequence member that Java code reading
		/// the text calls.
		/// </summary>
		static Delegate? cb_charAt_I;
#pragma warning disable 0169
		static Delegate GetCharAt_IHandler ()
		{
			if (cb_charAt_I == null)
				cb_charAt_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_C) n_CharAt_I);
			return cb_charAt_I;
		}

		/// <summary>
		/// Java-side entry: an override of CharAt in a managed subclass decides which character
		/// Java sees at charOffset.
		/// </summary>
		static char n_CharAt_I (IntPtr jnienv, IntPtr native__this, int charOffset)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.CharAt (charOffset);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='charAt' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("charAt", "(I)C", "GetCharAt_IHandler")]
		public virtual unsafe char CharAt (int charOffset)
		{
			// Maps to charAt(I)C. GetEnumerator calls this once for each index.
			const string __id = "charAt.(I)C";
			
			// charOffset is passed through unchanged; any range checking happens in Java, and an
			// exception thrown there reaches the caller.
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			// Returns a UTF-16 char, so a character outside the BMP comes back as two separate
			// units at two offsets.
			var __rm = _members.InstanceMethods.InvokeVirtualCharMethod (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the clearSpans connector.
		/// </summary>
		static Delegate? cb_clearSpans;
#pragma warning disable 0169
		static Delegate GetClearSpansHandler ()
		{
			if (cb_clearSpans == null)
				cb_clearSpans = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_ClearSpans);
			return cb_clearSpans;
		}

		/// <summary>
		/// Java-side entry into the managed ClearSpans.
		/// </summary>
		static void n_ClearSpans (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.ClearSpans ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='clearSpans' and count(parameter)=0]"
		[Register ("clearSpans", "()V", "GetClearSpansHandler")]
		public virtual unsafe void ClearSpans ()
		{
			const string __id = "clearSpans.()V";
			
			// Maps to clearSpans()V; the spans later read through Spans are whatever the Java
			// object holds after this call.
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		/// <summary>
		/// Delegate cache for the three-argument deleteAt; the suffix IIJ keeps it apart from the
		/// two-argument overload.
		/// </summary>
		static Delegate? cb_deleteAt_IIJ;
#pragma warning disable 0169
		static Delegate GetDeleteAt_IIJHandler ()
		{
			if (cb_deleteAt_IIJ == null)
				cb_deleteAt_IIJ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIIJ_V) n_DeleteAt_IIJ);
			return cb_deleteAt_IIJ;
		}

		/// <summary>
		/// Java-side entry that passes deletionPoint, maxChars and time on to the managed
		/// three-argument DeleteAt.
		/// </summary>
		static void n_DeleteAt_IIJ (IntPtr jnienv, IntPtr native__this, int deletionPoint, int maxChars, long time)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.DeleteAt (deletionPoint, maxChars, time);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='deleteAt' and count(parameter)=3 and parameter[1][@type='int'] and parameter[2][@type='int'] and parameter[3][@type='long']]"
		[Register ("deleteAt", "(IIJ)V", "GetDeleteAt_IIJHandler")]
		public virtual unsafe void DeleteAt (int deletionPoint, int maxChars, long time)
		{
			// Maps to deleteAt(IIJ)V: two ints and a long, in that order.
			const string __id = "deleteAt.(IIJ)V";
			
			// Argument slots must follow the JNI signature order; swapping maxChars and time would
			// send the values with the wrong types.
			JniArgumentValue* __args = stackalloc JniArgumentValue [3];
			__args [0] = new JniArgumentValue (deletionPoint);
			__args [1] = new JniArgumentValue (maxChars);
			__args [2] = new JniArgumentValue (time);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		/// <summary>
		/// Delegate cache for the two-argument deleteAt; overloads of one Java name need separate
		/// caches and connectors.
		/// </summary>
		static Delegate? cb_deleteAt_IJ;
#pragma warning disable 0169
		static Delegate GetDeleteAt_IJHandler ()
		{
			if (cb_deleteAt_IJ == null)
				cb_deleteAt_IJ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIJ_V) n_DeleteAt_IJ);
			return cb_deleteAt_IJ;
		}

		/// <summary>
		/// Java-side entry for deleteAt(int, long).
		/// </summary>
		static void n_DeleteAt_IJ (IntPtr jnienv, IntPtr native__this, int deletionPoint, long timestamp)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.DeleteAt (deletionPoint, timestamp);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='deleteAt' and count(parameter)=2 and parameter[1][@type='int'] and parameter[2][@type='long']]"
		[Register ("deleteAt", "(IJ)V", "GetDeleteAt_IJHandler")]
		public virtual unsafe void DeleteAt (int deletionPoint, long timestamp)
		{
			// A different signature from the three-argument form, so _members resolves and caches
			// it under a separate key.
			const string __id = "deleteAt.(IJ)V";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [2];
			__args [0] = new JniArgumentValue (deletionPoint);
			__args [1] = new JniArgumentValue (timestamp);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		/// <summary>
		/// Delegate cache for the docLength connector.
		/// </summary>
		static Delegate? cb_docLength;
#pragma warning disable 0169
		static Delegate GetDocLengthHandler ()
		{
			if (cb_docLength == null)
				cb_docLength = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_DocLength);
			return cb_docLength;
		}

		static int n_DocLength (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.DocLength ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='docLength' and count(parameter)=0]"
		[Register ("docLength", "()I", "GetDocLengthHandler")]
		public virtual unsafe int DocLength ()
		{
			// Maps to docLength()I, a Java method separate from length()I; how the two values
			// relate is decided by Java.
			const string __id = "docLength.()I";
			
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the endBatchEdit connector.
		/// </summary>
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.EndBatchEdit ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='endBatchEdit' and count(parameter)=0]"
		[Register ("endBatchEdit", "()V", "GetEndBatchEditHandler")]
		public virtual unsafe void EndBatchEdit ()
		{
			// Maps to endBatchEdit()V, the counterpart of BeginBatchEdit.
			const string __id = "endBatchEdit.()V";
			
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

		/// <summary>
		/// Delegate cache for the findLineNumber connector.
		/// </summary>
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.FindLineNumber (charOffset);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='findLineNumber' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("findLineNumber", "(I)I", "GetFindLineNumber_IHandler")]
		public virtual unsafe int FindLineNumber (int charOffset)
		{
			// Maps to findLineNumber(I)I: takes a character offset and returns the int that Java
			// computes for it.
			const string __id = "findLineNumber.(I)I";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the findRowNumber connector.
		/// </summary>
		static Delegate? cb_findRowNumber_I;
#pragma warning disable 0169
		static Delegate GetFindRowNumber_IHandler ()
		{
			if (cb_findRowNumber_I == null)
				cb_findRowNumber_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_FindRowNumber_I);
			return cb_findRowNumber_I;
		}

		static int n_FindRowNumber_I (IntPtr jnienv, IntPtr native__this, int charOffset)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.FindRowNumber (charOffset);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='findRowNumber' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("findRowNumber", "(I)I", "GetFindRowNumber_IHandler")]
		public virtual unsafe int FindRowNumber (int charOffset)
		{
			// Maps to findRowNumber(I)I; a separate Java method from findLineNumber, with the same
			// argument and result types.
			const string __id = "findRowNumber.(I)I";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the getLineOffset connector.
		/// </summary>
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetLineOffset (lineNumber);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='getLineOffset' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getLineOffset", "(I)I", "GetGetLineOffset_IHandler")]
		public virtual unsafe int GetLineOffset (int lineNumber)
		{
			// Maps to getLineOffset(I)I; lineNumber goes to Java without any range check here.
			const string __id = "getLineOffset.(I)I";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (lineNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the getRow connector, whose result is a Java string.
		/// </summary>
		static Delegate? cb_getRow_I;
#pragma warning disable 0169
		static Delegate GetGetRow_IHandler ()
		{
			if (cb_getRow_I == null)
				cb_getRow_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_L) n_GetRow_I);
			return cb_getRow_I;
		}

		/// <summary>
		/// Java expects a java.lang.String, so the managed string returned by GetRow is turned into
		/// a new Java string.
		/// </summary>
		static IntPtr n_GetRow_I (IntPtr jnienv, IntPtr native__this, int rowNumber)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// NewString makes a local reference that is returned to Java.
			return global::Android.Runtime.JNIEnv.NewString (__this.GetRow (rowNumber));
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='getRow' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getRow", "(I)Ljava/lang/String;", "GetGetRow_IHandler")]
		public virtual unsafe string? GetRow (int rowNumber)
		{
			// Maps to getRow(I)Ljava/lang/String;.
			const string __id = "getRow.(I)Ljava/lang/String;";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
			// GetString turns the Java string into a managed string and, with TransferLocalRef,
			// frees the local reference; a null Java result gives null.
			return global::Android.Runtime.JNIEnv.GetString (__rm.Handle, JniHandleOwnership.TransferLocalRef);
		}

		/// <summary>
		/// Delegate cache for the getRowOffset connector.
		/// </summary>
		static Delegate? cb_getRowOffset_I;
#pragma warning disable 0169
		static Delegate GetGetRowOffset_IHandler ()
		{
			if (cb_getRowOffset_I == null)
				cb_getRowOffset_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_GetRowOffset_I);
			return cb_getRowOffset_I;
		}

		static int n_GetRowOffset_I (IntPtr jnienv, IntPtr native__this, int rowNumber)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetRowOffset (rowNumber);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='getRowOffset' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getRowOffset", "(I)I", "GetGetRowOffset_IHandler")]
		public virtual unsafe int GetRowOffset (int rowNumber)
		{
			// Maps to getRowOffset(I)I; rowNumber is used in the same way as in GetRow and
			// GetRowSize.
			const string __id = "getRowOffset.(I)I";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the getRowSize connector.
		/// </summary>
		static Delegate? cb_getRowSize_I;
#pragma warning disable 0169
		static Delegate GetGetRowSize_IHandler ()
		{
			if (cb_getRowSize_I == null)
				cb_getRowSize_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_GetRowSize_I);
			return cb_getRowSize_I;
		}

		static int n_GetRowSize_I (IntPtr jnienv, IntPtr native__this, int rowNumber)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetRowSize (rowNumber);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='getRowSize' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getRowSize", "(I)I", "GetGetRowSize_IHandler")]
		public virtual unsafe int GetRowSize (int rowNumber)
		{
			// Maps to getRowSize(I)I; the value comes from the Java object on each call.
			const string __id = "getRowSize.(I)I";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the insert connector that takes an int and a CharSequence.
		/// </summary>
		static Delegate? cb_insert_ILjava_lang_CharSequence_;
#pragma warning disable 0169
		static Delegate GetInsert_ILjava_lang_CharSequence_Handler ()
		{
			if (cb_insert_ILjava_lang_CharSequence_ == null)
				cb_insert_ILjava_lang_CharSequence_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPIL_V) n_Insert_ILjava_lang_CharSequence_);
			return cb_insert_ILjava_lang_CharSequence_;
		}

		/// <summary>
		/// Java-side entry for insert: wraps the CharSequence argument and calls the managed
		/// Insert, which may be overridden.
		/// </summary>
		static void n_Insert_ILjava_lang_CharSequence_ (IntPtr jnienv, IntPtr native__this, int i, IntPtr native_s)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// DoNotTransfer because native_s belongs to the JNI caller; the wrapper must not
			// release it.
			global::Java.Lang.ICharSequence s = global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (native_s, JniHandleOwnership.DoNotTransfer)!;
			__this.Insert (i, s);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='insert' and count(parameter)=2 and parameter[1][@type='int'] and parameter[2][@type='java.lang.CharSequence']]"
		[Register ("insert", "(ILjava/lang/CharSequence;)V", "GetInsert_ILjava_lang_CharSequence_Handler")]
		public virtual unsafe void Insert (int i, global::Java.Lang.ICharSequence? s)
		{
			// Maps to insert(ILjava/lang/CharSequence;)V.
			const string __id = "insert.(ILjava/lang/CharSequence;)V";
			
			// Turns the managed ICharSequence into a local JNI reference for the call.
			IntPtr native_s = global::Android.Runtime.CharSequence.ToLocalJniHandle (s);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue (i);
				__args [1] = new JniArgumentValue (native_s);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// Frees the local reference in finally, even when the Java call throws, and keeps
				// s reachable until the call has returned.
				global::Android.Runtime.JNIEnv.DeleteLocalRef (native_s);
				global::System.GC.KeepAlive (s);
			}
		}

		/// <summary>
		/// Overload that accepts a C# string; it wraps the string as a Java String and calls the
		/// ICharSequence version.
		/// </summary>
		public void Insert (int i, string? s)
		{
			// A null string stays null, so Java receives a null reference.
			var jls_s = s == null ? null : new global::Java.Lang.String (s);
			Insert (i, (global::Java.Lang.ICharSequence?) jls_s);
			// Releases the temporary Java String once the Java call has returned.
			jls_s?.Dispose ();
		}

		/// <summary>
		/// Delegate cache for insertBefore with a single char; the CIJ suffix keeps it apart from
		/// the char[] overload.
		/// </summary>
		static Delegate? cb_insertBefore_CIJ;
#pragma warning disable 0169
		static Delegate GetInsertBefore_CIJHandler ()
		{
			if (cb_insertBefore_CIJ == null)
				cb_insertBefore_CIJ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPCIJ_V) n_InsertBefore_CIJ);
			return cb_insertBefore_CIJ;
		}

		/// <summary>
		/// Java-side entry that passes c, insertionPoint and timestamp to the managed InsertBefore.
		/// </summary>
		static void n_InsertBefore_CIJ (IntPtr jnienv, IntPtr native__this, char c, int insertionPoint, long timestamp)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.InsertBefore (c, insertionPoint, timestamp);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='insertBefore' and count(parameter)=3 and parameter[1][@type='char'] and parameter[2][@type='int'] and parameter[3][@type='long']]"
		[Register ("insertBefore", "(CIJ)V", "GetInsertBefore_CIJHandler")]
		public virtual unsafe void InsertBefore (char c, int insertionPoint, long timestamp)
		{
			const string __id = "insertBefore.(CIJ)V";
			
			// Three slots in the order char, int, long, matching the JNI signature (CIJ)V.
			JniArgumentValue* __args = stackalloc JniArgumentValue [3];
			__args [0] = new JniArgumentValue (c);
			__args [1] = new JniArgumentValue (insertionPoint);
			__args [2] = new JniArgumentValue (timestamp);
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		/// <summary>
		/// Delegate cache for insertBefore taking a char array.
		/// </summary>
		static Delegate? cb_insertBefore_arrayCIJ;
#pragma warning disable 0169
		static Delegate GetInsertBefore_arrayCIJHandler ()
		{
			if (cb_insertBefore_arrayCIJ == null)
				cb_insertBefore_arrayCIJ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLIJ_V) n_InsertBefore_arrayCIJ);
			return cb_insertBefore_arrayCIJ;
		}

		/// <summary>
		/// Java-side entry that copies the Java char array into a managed array, calls the managed
		/// overload, then copies the array back.
		/// </summary>
		static void n_InsertBefore_arrayCIJ (IntPtr jnienv, IntPtr native__this, IntPtr native_cArray, int insertionPoint, long timestamp)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Makes a managed char[] holding a copy of the Java array; the Java array itself stays
			// owned by the caller.
			char[]? cArray = (char[]?) global::Android.Runtime.JNIEnv.GetArray (native_cArray, JniHandleOwnership.DoNotTransfer, typeof (char));
			__this.InsertBefore (cArray!, insertionPoint, timestamp);
			// Copying back lets Java see any change a managed override made to the array's
			// contents; a null array is skipped.
			if (cArray != null)
				global::Android.Runtime.JNIEnv.CopyArray (cArray, native_cArray);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='insertBefore' and count(parameter)=3 and parameter[1][@type='char[]'] and parameter[2][@type='int'] and parameter[3][@type='long']]"
		[Register ("insertBefore", "([CIJ)V", "GetInsertBefore_arrayCIJHandler")]
		public virtual unsafe void InsertBefore (char[] cArray, int insertionPoint, long timestamp)
		{
			// Maps to insertBefore([CIJ)V.
			const string __id = "insertBefore.([CIJ)V";
			
			// Makes a new Java char array holding the contents of cArray, since JNI cannot pass a
			// managed array.
			IntPtr native_cArray = global::Android.Runtime.JNIEnv.NewArray (cArray);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [3];
				__args [0] = new JniArgumentValue (native_cArray);
				__args [1] = new JniArgumentValue (insertionPoint);
				__args [2] = new JniArgumentValue (timestamp);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// After the call the Java array is copied back into cArray, so changes Java made
				// to the elements appear in the caller's array, and the local reference is freed.
				// Both are skipped when cArray is null.
				if (cArray != null) {
					global::Android.Runtime.JNIEnv.CopyArray (native_cArray, cArray);
					global::Android.Runtime.JNIEnv.DeleteLocalRef (native_cArray);
				}
				// Keeps cArray reachable until the Java call and the copy back are done.
				global::System.GC.KeepAlive (cArray);
			}
		}

		/// <summary>
		/// Delegate cache for the length connector, the ICharSequence member that Java callers use.
		/// </summary>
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Length ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='length' and count(parameter)=0]"
		[Register ("length", "()I", "GetLengthHandler")]
		public virtual unsafe int Length ()
		{
			// Maps to length()I, part of ICharSequence; GetEnumerator uses it as its loop bound.
			const string __id = "length.()I";
			
			// Each call goes to Java; no length is cached on the managed side.
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the next connector.
		/// </summary>
		static Delegate? cb_next;
#pragma warning disable 0169
		static Delegate GetNextHandler ()
		{
			if (cb_next == null)
				cb_next = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_C) n_Next);
			return cb_next;
		}

		/// <summary>
		/// Java-side entry that returns the managed Next result, so an override decides the
		/// character Java receives.
		/// </summary>
		static char n_Next (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Next ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='next' and count(parameter)=0]"
		[Register ("next", "()C", "GetNextHandler")]
		public virtual unsafe char Next ()
		{
			// Maps to next()C, which pairs with HasNext. The cursor position is kept in the Java
			// object, and this managed class keeps no cursor of its own.
			const string __id = "next.()C";
			
			var __rm = _members.InstanceMethods.InvokeVirtualCharMethod (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the redo connector.
		/// </summary>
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Redo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='redo' and count(parameter)=0]"
		[Register ("redo", "()I", "GetRedoHandler")]
		public virtual unsafe int Redo ()
		{
			// Maps to redo()I; the meaning of the returned int is decided by the Java method.
			const string __id = "redo.()I";
			
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the seekChar connector.
		/// </summary>
		static Delegate? cb_seekChar_I;
#pragma warning disable 0169
		static Delegate GetSeekChar_IHandler ()
		{
			if (cb_seekChar_I == null)
				cb_seekChar_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_I) n_SeekChar_I);
			return cb_seekChar_I;
		}

		static int n_SeekChar_I (IntPtr jnienv, IntPtr native__this, int startingChar)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.SeekChar (startingChar);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='seekChar' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("seekChar", "(I)I", "GetSeekChar_IHandler")]
		public virtual unsafe int SeekChar (int startingChar)
		{
			// Maps to seekChar(I)I; startingChar is passed to Java without change and the int
			// result is returned as is.
			const string __id = "seekChar.(I)I";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (startingChar);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		/// <summary>
		/// Delegate cache for the setMetrics connector; the name carries the full Java parameter
		/// type.
		/// </summary>
		static Delegate? cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_;
#pragma warning disable 0169
		static Delegate GetSetMetrics_Lrentevia_code_Document_TextFieldMetrics_Handler ()
		{
			if (cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_ == null)
				cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetMetrics_Lrentevia_code_Document_TextFieldMetrics_);
			return cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_;
		}

		/// <summary>
		/// Java-side entry: wraps the metrics argument as the managed interface and passes it to
		/// the managed SetMetrics.
		/// </summary>
		static void n_SetMetrics_Lrentevia_code_Document_TextFieldMetrics_ (IntPtr jnienv, IntPtr native__this, IntPtr native_metrics)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// DoNotTransfer leaves native_metrics with the JNI caller; the ! forces non-null even
			// if Java passes null.
			global::Rentevia.Code.Document.ITextFieldMetrics metrics = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document.ITextFieldMetrics> (native_metrics, JniHandleOwnership.DoNotTransfer)!;
			__this.SetMetrics (metrics);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='setMetrics' and count(parameter)=1 and parameter[1][@type='rentevia.code.Document.TextFieldMetrics']]"
		[Register ("setMetrics", "(Lrentevia/code/Document$TextFieldMetrics;)V", "GetSetMetrics_Lrentevia_code_Document_TextFieldMetrics_Handler")]
		public virtual unsafe void SetMetrics (global::Rentevia.Code.Document.ITextFieldMetrics? metrics)
		{
			// Maps to setMetrics(Lrentevia/code/Document$TextFieldMetrics;)V, the same parameter
			// type as the metrics constructor.
			const string __id = "setMetrics.(Lrentevia/code/Document$TextFieldMetrics;)V";
			
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null metrics is passed as a null Java reference; a non-null one must derive
				// from Java.Lang.Object, or this cast throws.
				__args [0] = new JniArgumentValue ((metrics == null) ? IntPtr.Zero : ((global::Java.Lang.Object) metrics).Handle);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				global::System.GC.KeepAlive (metrics);
			}
		}

		/// <summary>
		/// Delegate cache for the subSequence connector.
		/// </summary>
		static Delegate? cb_subSequence_II;
#pragma warning disable 0169
		static Delegate GetSubSequence_IIHandler ()
		{
			if (cb_subSequence_II == null)
				cb_subSequence_II = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPII_L) n_SubSequence_II);
			return cb_subSequence_II;
		}

		/// <summary>
		/// Java-side entry for subSequence; Java receives whatever the managed SubSequenceFormatted
		/// returns.
		/// </summary>
		static IntPtr n_SubSequence_II (IntPtr jnienv, IntPtr native__this, int charOffset, int maxChars)
		{
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Turns the managed ICharSequence into a local JNI reference that is returned to Java.
			return global::Android.Runtime.CharSequence.ToLocalJniHandle (__this.SubSequenceFormatted (charOffset, maxChars));
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='subSequence' and count(parameter)=2 and parameter[1][@type='int'] and parameter[2][@type='int']]"
		[Register ("subSequence", "(II)Ljava/lang/CharSequence;", "GetSubSequence_IIHandler")]
		public virtual unsafe global::Java.Lang.ICharSequence? SubSequenceFormatted (int charOffset, int maxChars)
		{
			// Maps Java subSequence(II) to a method that returns ICharSequence; the string form is
			// SubSequence below.
			const string __id = "subSequence.(II)Ljava/lang/CharSequence;";
			
			JniArgumentValue* __args = stackalloc JniArgumentValue [2];
			__args [0] = new JniArgumentValue (charOffset);
			__args [1] = new JniArgumentValue (maxChars);
			var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
			// TransferLocalRef lets the wrapper take over the returned local reference; a null
			// Java result gives null.
			return global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
		}

		/// <summary>
		/// Returns the subsequence as a C# string by calling toString on the Java result; a null
		/// result stays null because of the ?. operator.
		/// </summary>
		public string? SubSequence (int charOffset, int maxChars)
		{
			return SubSequenceFormatted (charOffset, maxChars)?.ToString ();
		}

		/// <summary>
		/// Delegate cache for the undo connector.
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
			global::Rentevia.Code.DocumentProvider __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.Undo ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='DocumentProvider']/method[@name='undo' and count(parameter)=0]"
		[Register ("undo", "()I", "GetUndoHandler")]
		public virtual unsafe int Undo ()
		{
			// Maps to undo()I; CanUndo tells whether Java reports anything to undo, and the
			// meaning of the returned int is decided by Java.
			const string __id = "undo.()I";
			
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
			return __rm;
		}

		/// <summary>
		/// The non-generic enumerator reuses the char enumerator, so both forms yield the same
		/// sequence.
		/// </summary>
		global::System.Collections.IEnumerator global::System.Collections.IEnumerable.GetEnumerator () => GetEnumerator ();
		
		/// <summary>
		/// Lazily reads the characters in order through Length and CharAt, so foreach and LINQ can
		/// be used over the document text.
		/// </summary>
		public global::System.Collections.Generic.IEnumerator<char> GetEnumerator ()
		{
			// Length() is called again before each step, so a change in length during enumeration
			// changes where the loop stops. With length 3, Length() is called 4 times and CharAt 3
			// times; with length 0 nothing is yielded.
			for (int i = 0; i < Length (); i++)
				yield return CharAt (i);
		}
	}
}
