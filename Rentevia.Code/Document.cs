/*
 * Exposes a Java document class to .NET as a managed subclass of TextBuffer, forwarding each
 * property and method across JNI to the Java object by method name and signature. Calls run in two
 * directions. Managed callers use the public members, which invoke the Java virtual method through
 * the static _members table. Java calls to a method overridden in a managed subclass enter through
 * the static n_* callbacks, which recover the managed peer from the native handle and call the
 * virtual member. Each callback delegate is built on first request by its Get*Handler method and
 * cached in a static field, and a nested interface and invoker do the same for the metrics object
 * that reports row width and character advance.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code
{
	/// <summary>
	/// Binds this class to the existing Java class of that name; DoNotGenerateAcw means no Java
	/// wrapper class is produced for this managed type.
	/// </summary>
	[global::Android.Runtime.Register ("rentevia/code/Document", DoNotGenerateAcw=true)]
	public class Document : global::Rentevia.Code.TextBuffer
	{
		/// <summary>
		/// Stays null until GetGetRowCountHandler first runs, so the delegate is built at most once
		/// per process unless two threads race on the first call.
		/// </summary>
		static Delegate? cb_getRowCount;
#pragma warning disable 0169
		/// <summary>
		/// The Register attribute on the RowCount getter names this method, so the runtime can call
		/// it to obtain the callback when a managed subclass overrides RowCount.
		/// </summary>
		static Delegate GetGetRowCountHandler ()
		{
			if (cb_getRowCount == null)
				cb_getRowCount = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_GetRowCount);
			return cb_getRowCount;
		}

		static int n_GetRowCount (IntPtr jnienv, IntPtr native__this)
		{
			// DoNotTransfer leaves ownership of the incoming reference with the Java caller; the
			// trailing ! asserts that a managed peer exists for the calling object.
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.RowCount;
		}
#pragma warning restore 0169

		public virtual unsafe int RowCount {
			[Register ("getRowCount", "()I", "GetGetRowCountHandler")]
			get {
				// The id joins the Java method name with its JNI signature, here no arguments and
				// an int result, and _members uses it to resolve and cache the method ID.
				const string __id = "getRowCount.()I";
				// Passing null for the arguments matches the empty parameter list; the virtual
				// call reaches a Java override or, through n_GetRowCount, a managed one.
				var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, null);
				return __rm;
			}
		}

		static Delegate? cb_isWordWrap;
#pragma warning disable 0169
		static Delegate GetIsWordWrapHandler ()
		{
			if (cb_isWordWrap == null)
				cb_isWordWrap = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsWordWrap);
			return cb_isWordWrap;
		}

		static bool n_IsWordWrap (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.WordWrap;
		}
#pragma warning restore 0169

		static Delegate? cb_setWordWrap_Z;
#pragma warning disable 0169
		static Delegate GetSetWordWrap_ZHandler ()
		{
			if (cb_setWordWrap_Z == null)
				cb_setWordWrap_Z = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPZ_V) n_SetWordWrap_Z);
			return cb_setWordWrap_Z;
		}

		/// <summary>
		/// The Java boolean argument arrives already marshalled as a bool and is assigned through
		/// the property, so a managed override of the setter also runs.
		/// </summary>
		static void n_SetWordWrap_Z (IntPtr jnienv, IntPtr native__this, bool enable)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.WordWrap = enable;
		}
#pragma warning restore 0169

		/// <summary>
		/// The getter and setter map to two separate Java methods, isWordWrap and setWordWrap, each
		/// with its own callback and cached delegate.
		/// </summary>
		public virtual unsafe bool WordWrap {
			[Register ("isWordWrap", "()Z", "GetIsWordWrapHandler")]
			get {
				const string __id = "isWordWrap.()Z";
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
				return __rm;
			}
			[Register ("setWordWrap", "(Z)V", "GetSetWordWrap_ZHandler")]
			set {
				const string __id = "setWordWrap.(Z)V";
				// A one-slot argument array on the stack is enough for the single boolean and
				// lives only for this call.
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (value);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			}
		}

		static Delegate? cb_analyzeWordWrap;
#pragma warning disable 0169
		static Delegate GetAnalyzeWordWrapHandler ()
		{
			if (cb_analyzeWordWrap == null)
				cb_analyzeWordWrap = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_AnalyzeWordWrap);
			return cb_analyzeWordWrap;
		}

		static void n_AnalyzeWordWrap (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			__this.AnalyzeWordWrap ();
		}
#pragma warning restore 0169

		/// <summary>
		/// Takes nothing and returns nothing, so any result of the call stays in the Java object's
		/// state.
		/// </summary>
		[Register ("analyzeWordWrap", "()V", "GetAnalyzeWordWrapHandler")]
		public virtual unsafe void AnalyzeWordWrap ()
		{
			const string __id = "analyzeWordWrap.()V";
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
		}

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
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.FindRowNumber (charOffset);
		}
#pragma warning restore 0169

		[Register ("findRowNumber", "(I)I", "GetFindRowNumber_IHandler")]
		public virtual unsafe int FindRowNumber (int charOffset)
		{
			const string __id = "findRowNumber.(I)I";
			// The character offset is passed as one int argument and the int row number comes
			// straight back from Java.
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (charOffset);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		static Delegate? cb_getRow_I;
#pragma warning disable 0169
		static Delegate GetGetRow_IHandler ()
		{
			if (cb_getRow_I == null)
				cb_getRow_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_L) n_GetRow_I);
			return cb_getRow_I;
		}

		static IntPtr n_GetRow_I (IntPtr jnienv, IntPtr native__this, int rowNumber)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// The managed string returned by GetRow is turned into a new Java string reference
			// that is handed back to the Java caller.
			return JNIEnv.NewString (__this.GetRow (rowNumber));
		}
#pragma warning restore 0169

		[Register ("getRow", "(I)Ljava/lang/String;", "GetGetRow_IHandler")]
		public virtual unsafe string? GetRow (int rowNumber)
		{
			const string __id = "getRow.(I)Ljava/lang/String;";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
			// TransferLocalRef lets GetString take over and release the local reference after
			// copying the text, and the return type is nullable for a null Java result.
			return JNIEnv.GetString (__rm.Handle, JniHandleOwnership.TransferLocalRef);
		}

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
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetRowOffset (rowNumber);
		}
#pragma warning restore 0169

		[Register ("getRowOffset", "(I)I", "GetGetRowOffset_IHandler")]
		public virtual unsafe int GetRowOffset (int rowNumber)
		{
			const string __id = "getRowOffset.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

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
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.GetRowSize (rowNumber);
		}
#pragma warning restore 0169

		[Register ("getRowSize", "(I)I", "GetGetRowSize_IHandler")]
		public virtual unsafe int GetRowSize (int rowNumber)
		{
			const string __id = "getRowSize.(I)I";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualInt32Method (__id, this, __args);
			return __rm;
		}

		static Delegate? cb_isInvalidRow_I;
#pragma warning disable 0169
		static Delegate GetIsInvalidRow_IHandler ()
		{
			if (cb_isInvalidRow_I == null)
				cb_isInvalidRow_I = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPI_Z) n_IsInvalidRow_I);
			return cb_isInvalidRow_I;
		}

		static bool n_IsInvalidRow_I (IntPtr jnienv, IntPtr native__this, int rowNumber)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return __this.IsInvalidRow (rowNumber);
		}
#pragma warning restore 0169

		/// <summary>
		/// Protected, so only subclasses call it, but still virtual and registered, so a managed
		/// override is reachable from Java through n_IsInvalidRow_I.
		/// </summary>
		[Register ("isInvalidRow", "(I)Z", "GetIsInvalidRow_IHandler")]
		protected virtual unsafe bool IsInvalidRow (int rowNumber)
		{
			const string __id = "isInvalidRow.(I)Z";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (rowNumber);
			var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
			return __rm;
		}

		static Delegate? cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_;
#pragma warning disable 0169
		static Delegate GetSetMetrics_Lrentevia_code_Document_TextFieldMetrics_Handler ()
		{
			if (cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_ == null)
				cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetMetrics_Lrentevia_code_Document_TextFieldMetrics_);
			return cb_setMetrics_Lrentevia_code_Document_TextFieldMetrics_;
		}

		static void n_SetMetrics_Lrentevia_code_Document_TextFieldMetrics_ (IntPtr jnienv, IntPtr native__this, IntPtr native_metrics)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// Unlike __this, metrics has no ! because a null Java argument is passed on to
			// SetMetrics as null.
			global::Rentevia.Code.Document.ITextFieldMetrics? metrics = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document.ITextFieldMetrics> (native_metrics, JniHandleOwnership.DoNotTransfer);
			__this.SetMetrics (metrics);
		}
#pragma warning restore 0169

		[Register ("setMetrics", "(Lrentevia/code/Document$TextFieldMetrics;)V", "GetSetMetrics_Lrentevia_code_Document_TextFieldMetrics_Handler")]
		public virtual unsafe void SetMetrics (global::Rentevia.Code.Document.ITextFieldMetrics? metrics)
		{
			const string __id = "setMetrics.(Lrentevia/code/Document$TextFieldMetrics;)V";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null metrics becomes a zero handle, which Java sees as null. The cast requires
				// any non-null implementation to derive from Java.Lang.Object, or it throws
				// InvalidCastException.
				__args [0] = new JniArgumentValue (metrics == null ? IntPtr.Zero : ((global::Java.Lang.Object) metrics).Handle);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// Keeps metrics reachable until the Java call has finished with its raw handle, so
				// the collector cannot release the object mid-call.
				GC.KeepAlive (metrics);
			}
		}

		static Delegate? cb_setText_Ljava_lang_CharSequence_;
#pragma warning disable 0169
		static Delegate GetSetText_Ljava_lang_CharSequence_Handler ()
		{
			if (cb_setText_Ljava_lang_CharSequence_ == null)
				cb_setText_Ljava_lang_CharSequence_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetText_Ljava_lang_CharSequence_);
			return cb_setText_Ljava_lang_CharSequence_;
		}

		static void n_SetText_Ljava_lang_CharSequence_ (IntPtr jnienv, IntPtr native__this, IntPtr native_text)
		{
			global::Rentevia.Code.Document __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			global::Java.Lang.ICharSequence? text = global::Java.Lang.Object.GetObject<global::Java.Lang.ICharSequence> (native_text, JniHandleOwnership.DoNotTransfer);
			__this.SetText (text);
		}
#pragma warning restore 0169

		[Register ("setText", "(Ljava/lang/CharSequence;)V", "GetSetText_Ljava_lang_CharSequence_Handler")]
		public virtual unsafe void SetText (global::Java.Lang.ICharSequence? text)
		{
			const string __id = "setText.(Ljava/lang/CharSequence;)V";
			// The char sequence is converted to a fresh local JNI reference that this method owns
			// and must delete.
			IntPtr native_text = CharSequence.ToLocalJniHandle (text);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_text);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				// Deleting in finally frees the local reference even when the Java call throws, so
				// repeated calls do not fill the local reference table.
				JNIEnv.DeleteLocalRef (native_text);
				GC.KeepAlive (text);
			}
		}

		/// <summary>
		/// Wraps the managed string in a Java string, forwards to the ICharSequence overload and
		/// then disposes the wrapper; a null string is passed as Java null.
		/// </summary>
		public void SetText (string? text)
		{
			global::Java.Lang.String? jls_text = text == null ? null : new global::Java.Lang.String (text);
			SetText (jls_text);
			jls_text?.Dispose ();
		}

		/// <summary>
		/// One static table per binding type, keyed by the Java class name, that resolves and
		/// caches the method IDs used by every InvokeVirtual call in this class.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/Document", typeof (Document));

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		/// <summary>
		/// The handle of the Java class itself, as opposed to any instance.
		/// </summary>
		internal static IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			// Together with ThresholdType, reports the Java class and managed type that this
			// binding layer corresponds to.
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Wraps an existing Java object; transfer says whether this peer takes over the given
		/// reference or leaves it with the caller.
		/// </summary>
		protected Document (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer)
		{
		}

		[Register (".ctor", "(Lrentevia/code/Document$TextFieldMetrics;)V", "")]
		public unsafe Document (global::Rentevia.Code.Document.ITextFieldMetrics? metrics) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// If a handle is already present, this peer is bound to a Java object and creating a
			// second one would orphan the first.
			if (Handle != IntPtr.Zero)
				return;
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (metrics == null ? IntPtr.Zero : ((global::Java.Lang.Object) metrics).Handle);
				// GetType() rather than this class is passed so a managed subclass gets an
				// instance of its own Java class. Creation is split around SetHandle so the peer
				// is bound before the Java constructor can call back into it.
				var __r = _members.InstanceMethods.StartCreateInstance ("(Lrentevia/code/Document$TextFieldMetrics;)V", GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Lrentevia/code/Document$TextFieldMetrics;)V", this, __args);
			} finally {
				// Keeps the metrics argument alive until the Java constructor has used its handle.
				GC.KeepAlive (metrics);
			}
		}

		/// <summary>
		/// Wraps a Java object that implements the metrics interface but has no managed class of
		/// its own, so it can be used through ITextFieldMetrics.
		/// </summary>
		[global::Android.Runtime.Register ("rentevia/code/Document$TextFieldMetrics", DoNotGenerateAcw=true)]
		internal class ITextFieldMetricsInvoker : global::Java.Lang.Object, global::Rentevia.Code.Document.ITextFieldMetrics {
			/// <summary>
			/// A global reference to the wrapped object's concrete Java class, used for method ID
			/// lookups and released in Dispose.
			/// </summary>
			IntPtr class_ref;

			/// <summary>
			/// The interface's class, used only by Validate to check incoming handles.
			/// </summary>
			static IntPtr java_class_ref {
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
				// Reports the wrapped object's concrete class, not the interface.
				get { return class_ref; }
			}

			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
			protected override global::System.Type ThresholdType {
				get { return _members.ManagedPeerType; }
			}

			/// <summary>
			/// Returns the managed peer already bound to the handle, or a new one created for it.
			/// </summary>
			public static global::Rentevia.Code.Document.ITextFieldMetrics? GetObject (IntPtr handle, JniHandleOwnership transfer)
			{
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document.ITextFieldMetrics> (handle, transfer);
			}

			/// <summary>
			/// Runs before the base constructor, so a handle of the wrong Java type throws
			/// InvalidCastException naming the actual class before any wrapper is set up.
			/// </summary>
			static IntPtr Validate (IntPtr handle)
			{
				if (!JNIEnv.IsInstanceOf (handle, java_class_ref))
					throw new InvalidCastException ($"Unable to convert instance of type '{JNIEnv.GetClassNameFromInstance (handle)}' to type 'rentevia.code.Document.TextFieldMetrics'.");
				return handle;
			}

			protected override void Dispose (bool disposing)
			{
				// The global reference is deleted once and then zeroed, so a second Dispose does
				// not delete it again.
				if (this.class_ref != IntPtr.Zero)
					JNIEnv.DeleteGlobalRef (this.class_ref);
				this.class_ref = IntPtr.Zero;
				base.Dispose (disposing);
			}

			public ITextFieldMetricsInvoker (IntPtr handle, JniHandleOwnership transfer) : base (Validate (handle), transfer)
			{
				// GetObjectClass yields a local reference that would be invalid after this call
				// returns, so it is promoted to a global reference and the local one is deleted.
				IntPtr local_ref = JNIEnv.GetObjectClass (((global::Java.Lang.Object) this).Handle);
				this.class_ref = JNIEnv.NewGlobalRef (local_ref);
				JNIEnv.DeleteLocalRef (local_ref);
			}

			/// <summary>
			/// Used when a managed class implements ITextFieldMetrics and Java calls getRowWidth on
			/// it.
			/// </summary>
			static Delegate? cb_getRowWidth;
#pragma warning disable 0169
			static Delegate GetGetRowWidthHandler ()
			{
				if (cb_getRowWidth == null)
					cb_getRowWidth = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_I) n_GetRowWidth);
				return cb_getRowWidth;
			}

			static int n_GetRowWidth (IntPtr jnienv, IntPtr native__this)
			{
				global::Rentevia.Code.Document.ITextFieldMetrics __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document.ITextFieldMetrics> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
				return __this.RowWidth;
			}
#pragma warning restore 0169

			/// <summary>
			/// Method ID cached per invoker instance; zero means it has not yet been looked up on
			/// the object's own class.
			/// </summary>
			IntPtr id_getRowWidth;
			public int RowWidth {
				get {
					if (id_getRowWidth == IntPtr.Zero)
						id_getRowWidth = JNIEnv.GetMethodID (class_ref, "getRowWidth", "()I");
					// The lookup happens on first use, then the call is dispatched on the wrapped
					// handle and the Java int is returned unchanged.
					return JNIEnv.CallIntMethod (Handle, id_getRowWidth);
				}
			}

			static Delegate? cb_getAdvance_C;
#pragma warning disable 0169
			static Delegate GetGetAdvance_CHandler ()
			{
				if (cb_getAdvance_C == null)
					cb_getAdvance_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_I) n_GetAdvance_C);
				return cb_getAdvance_C;
			}

			/// <summary>
			/// The Java char argument arrives as a managed char and is passed to the
			/// implementation's GetAdvance.
			/// </summary>
			static int n_GetAdvance_C (IntPtr jnienv, IntPtr native__this, char p0)
			{
				global::Rentevia.Code.Document.ITextFieldMetrics __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Document.ITextFieldMetrics> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
				return __this.GetAdvance (p0);
			}
#pragma warning restore 0169

			IntPtr id_getAdvance_C;
			public unsafe int GetAdvance (char p0)
			{
				if (id_getAdvance_C == IntPtr.Zero)
					id_getAdvance_C = JNIEnv.GetMethodID (class_ref, "getAdvance", "(C)I");
				// The single char is placed in a stack-allocated JValue array for the raw JNI
				// call.
				JValue* __args = stackalloc JValue [1];
				__args [0] = new JValue (p0);
				var __rm = JNIEnv.CallIntMethod (Handle, id_getAdvance_C, __args);
				return __rm;
			}

			/// <summary>
			/// A separate table for the interface's Java name, so its lookups do not mix with the
			/// Document table.
			/// </summary>
			static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/Document$TextFieldMetrics", typeof (global::Rentevia.Code.Document.ITextFieldMetricsInvoker));
		}

		/// <summary>
		/// The third argument names the invoker type that wraps Java objects with no managed peer
		/// of their own.
		/// </summary>
		[global::Android.Runtime.Register ("rentevia/code/Document$TextFieldMetrics", "", "Rentevia.Code.Document/ITextFieldMetricsInvoker")]
		public interface ITextFieldMetrics : IJavaObject, IJavaPeerable {
			int RowWidth {
				// The handler string carries the invoker type and assembly name so the runtime can
				// find the callback when a managed type implements this interface.
				[global::Android.Runtime.Register ("getRowWidth", "()I", "GetGetRowWidthHandler:Rentevia.Code.Document/ITextFieldMetricsInvoker, LuaEditor")] get;
			}

			[global::Android.Runtime.Register ("getAdvance", "(C)I", "GetGetAdvance_CHandler:Rentevia.Code.Document/ITextFieldMetricsInvoker, LuaEditor")]
			int GetAdvance (char p0);
		}
	}
}
