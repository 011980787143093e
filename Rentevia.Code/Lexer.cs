/*
 * Wraps the Java class rentevia/code/Lexer and its nested LexCallback interface, with calls
 * running both ways. Managed code reaches Java through _members, keyed by method name plus JNI
 * signature. The static n_ methods, found through the handler names in the Register attributes,
 * let Java reach managed overrides of Document, CancelTokenize and Tokenize. A Lexer is built with
 * an ILexCallback whose LexDone receives a list of Pair values, and ILexCallbackInvoker stands in
 * for Java objects that implement that interface. Language, Formatter and MLines are reached
 * statically, without a Lexer instance, and the token constants are C# consts copied into calling
 * code when it is built.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code {

	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']"
	[global::Android.Runtime.Register ("rentevia/code/Lexer", DoNotGenerateAcw=true)]
	public class Lexer : global::Java.Lang.Object {

		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='DOUBLE_SYMBOL_DELIMITED_MULTILINE']"
		[Register ("DOUBLE_SYMBOL_DELIMITED_MULTILINE")]
		public const int DoubleSymbolDelimitedMultiline = 40;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='DOUBLE_SYMBOL_LINE']"
		[Register ("DOUBLE_SYMBOL_LINE")]
		public const int DoubleSymbolLine = 30;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='KEYWORD']"
		[Register ("KEYWORD")]
		public const int Keyword = 1;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='LITERAL']"
		[Register ("LITERAL")]
		public const int Literal = 4;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='MAX_KEYWORD_LENGTH']"
		[Register ("MAX_KEYWORD_LENGTH")]
		public const int MaxKeywordLength = 127;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='NAME']"
		[Register ("NAME")]
		public const int Name = 3;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='NORMAL']"
		[Register ("NORMAL")]
		public const int Normal = 0;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='NUMBER']"
		[Register ("NUMBER")]
		public const int Number = 5;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='OPERATOR']"
		[Register ("OPERATOR")]
		public const int Operator = 2;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='SINGLE_SYMBOL_DELIMITED_A']"
		[Register ("SINGLE_SYMBOL_DELIMITED_A")]
		public const int SingleSymbolDelimitedA = 50;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='SINGLE_SYMBOL_DELIMITED_B']"
		[Register ("SINGLE_SYMBOL_DELIMITED_B")]
		public const int SingleSymbolDelimitedB = 51;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='SINGLE_SYMBOL_LINE_A']"
		[Register ("SINGLE_SYMBOL_LINE_A")]
		public const int SingleSymbolLineA = 20;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='SINGLE_SYMBOL_LINE_B']"
		[Register ("SINGLE_SYMBOL_LINE_B")]
		public const int SingleSymbolLineB = 21;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='SINGLE_SYMBOL_WORD']"
		[Register ("SINGLE_SYMBOL_WORD")]
		public const int SingleSymbolWord = 10;
		// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/field[@name='UNKNOWN']"
		[Register ("UNKNOWN")]
		public const int Unknown = -1;

		/// <summary>
		/// Cached delegate for n_GetDocument, created on first request by GetGetDocumentHandler and
		/// reused afterwards.
		/// </summary>
		static Delegate? cb_getDocument;
#pragma warning disable 0649
		/// <summary>
		/// Exposes the static Java field mLines, whose type is ArrayList. Nothing is cached, so
		/// each get or set crosses into Java and sees whatever the field holds at that moment.
		/// </summary>
		[Register ("mLines")]
		public static global::System.Collections.IList MLines {
			get {
				// GetObjectValue returns a local reference; TransferLocalRef lets the list wrapper
				// take it over, so no separate delete is needed here.
				return global::Android.Runtime.JavaList.FromJniHandle (_members.StaticFields.GetObjectValue ("mLines.Ljava/util/ArrayList;").Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				// The managed list is turned into a local JNI reference before the field write.
				IntPtr native_value = global::Android.Runtime.JavaList.ToLocalJniHandle (value);
				try {
				_members.StaticFields.SetValue ("mLines.Ljava/util/ArrayList;", new JniObjectReference (native_value, JniObjectReferenceType.Local));
				} finally {
					// After SetValue the Java field holds its own reference, so the local one is
					// freed in finally, even when the write throws, to keep the JNI local
					// reference table from filling.
					global::Android.Runtime.JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}
#pragma warning restore 0649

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
		/// Wraps an already existing Java Lexer; transfer tells whether this peer owns the
		/// reference it is given.
		/// </summary>
		protected Lexer (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/Lexer", typeof (Lexer));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/constructor[@name='Lexer' and count(parameter)=1 and parameter[1][@type='rentevia.code.Lexer.LexCallback']]"
		[Register (".ctor", "(Lrentevia/code/Lexer$LexCallback;)V", "")]
		public unsafe Lexer (global::Rentevia.Code.Lexer.ILexCallback? callback) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A handle already present means the Java object exists and this peer is only being
			// attached to it.
			if (Handle != IntPtr.Zero)
				return;

			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null callback reaches Java as a null reference. Any other callback is cast to
				// Java.Lang.Object, so an implementation that is not a Java peer throws
				// InvalidCastException here.
				__args [0] = new JniArgumentValue ((callback == null) ? IntPtr.Zero : ((global::Java.Lang.Object) callback).Handle);
				// GetType() lets a managed subclass create its own Java type. The Java constructor
				// taking a LexCallback runs only in FinishCreateInstance, after SetHandle has
				// taken the new local reference.
				JniObjectReference __r = _members.InstanceMethods.StartCreateInstance ("(Lrentevia/code/Lexer$LexCallback;)V", GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance ("(Lrentevia/code/Lexer$LexCallback;)V", this, __args);
			} finally {
				// Keeps the callback wrapper reachable until the constructor call has returned, so
				// its Java reference is not released while Java still reads the argument.
				global::System.GC.KeepAlive (callback);
			}
		}

#pragma warning disable 0169
		/// <summary>
		/// Named in the Register attribute of the Document getter. When a managed subclass
		/// overrides Document, the runtime uses this so that Java calls to getDocument arrive at
		/// n_GetDocument.
		/// </summary>
		static Delegate GetGetDocumentHandler ()
		{
			if (cb_getDocument == null)
				cb_getDocument = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L)n_GetDocument);
			return cb_getDocument;
		}

		/// <summary>
		/// Entry point from Java. The this reference stays owned by the caller, hence
		/// DoNotTransfer; reading the virtual Document lets a managed override supply the value,
		/// which goes back as a new local reference.
		/// </summary>
		static IntPtr n_GetDocument (IntPtr jnienv, IntPtr native__this)
		{
			global::Rentevia.Code.Lexer __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Lexer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			return JNIEnv.ToLocalJniHandle (__this.Document);
		}
#pragma warning restore 0169

		static Delegate? cb_setDocument_Lrentevia_code_DocumentProvider_;
#pragma warning disable 0169
		/// <summary>
		/// Lazily builds and caches the delegate that routes Java setDocument calls to
		/// n_SetDocument_Lrentevia_code_DocumentProvider_.
		/// </summary>
		static Delegate GetSetDocument_Lrentevia_code_DocumentProvider_Handler ()
		{
			if (cb_setDocument_Lrentevia_code_DocumentProvider_ == null)
				cb_setDocument_Lrentevia_code_DocumentProvider_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V)n_SetDocument_Lrentevia_code_DocumentProvider_);
			return cb_setDocument_Lrentevia_code_DocumentProvider_;
		}

		static void n_SetDocument_Lrentevia_code_DocumentProvider_ (IntPtr jnienv, IntPtr native__this, IntPtr native_hDoc)
		{
			global::Rentevia.Code.Lexer __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Lexer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// The document is looked up without taking ownership, because the Java caller still
			// holds native_hDoc; a null handle yields null.
			global::Rentevia.Code.DocumentProvider? p0 = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (native_hDoc, JniHandleOwnership.DoNotTransfer);
			// Assigning through the virtual property lets a managed override of the setter run.
			__this.Document = p0;
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/method[@name='getDocument' and count(parameter)=0]"
		public virtual unsafe global::Rentevia.Code.DocumentProvider? Document {
			[Register ("getDocument", "()Lrentevia/code/DocumentProvider;", "GetGetDocumentHandler")]
			get {
				// Virtual Java dispatch, so a Java subclass's getDocument runs; the wrapper takes
				// over the returned local reference.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (_members.InstanceMethods.InvokeVirtualObjectMethod ("getDocument.()Lrentevia/code/DocumentProvider;", this, null).Handle, JniHandleOwnership.TransferLocalRef);
			}
			[global::Android.Runtime.Register ("setDocument", "(Lrentevia/code/DocumentProvider;)V", "GetSetDocument_Lrentevia_code_DocumentProvider_Handler")] set {
				try {
					JniArgumentValue* __args = stackalloc JniArgumentValue [1];
					// A null value becomes a Java null; otherwise the document's own handle is
					// passed.
					__args [0] = new JniArgumentValue ((value == null) ? IntPtr.Zero : ((global::Java.Lang.Object) value).Handle);
					_members.InstanceMethods.InvokeVirtualVoidMethod ("setDocument.(Lrentevia/code/DocumentProvider;)V", this, __args);
				} finally {
					// Holds the document wrapper alive until the Java call has returned.
					global::System.GC.KeepAlive (value);
				}
			}
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/method[@name='getFormatter' and count(parameter)=0]"
		public static unsafe global::Rentevia.Code.Language.DefFormatter Formatter {
			[Register ("getFormatter", "()Lrentevia/code/language/DefFormatter;", "")]
			get {
				// Static Java call made without any Lexer instance; the result's local reference
				// is taken over by the wrapper.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.DefFormatter> (_members.StaticMethods.InvokeObjectMethod ("getFormatter.()Lrentevia/code/language/DefFormatter;", null).Handle, JniHandleOwnership.TransferLocalRef);
			}
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/method[@name='getLanguage' and count(parameter)=0]"
		public static unsafe global::Rentevia.Code.Language.Language Language {
			[Register ("getLanguage", "()Lrentevia/code/language/Language;", "")]
			get {
				// Static like Formatter, so no Lexer needs to exist to read the language.
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (_members.StaticMethods.InvokeObjectMethod ("getLanguage.()Lrentevia/code/language/Language;", null).Handle, JniHandleOwnership.TransferLocalRef);
			}
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/method[@name='setLanguage' and count(parameter)=1 and parameter[1][@type='rentevia.code.language.Language']]"
			[Register ("setLanguage", "(Lrentevia/code/language/Language;)V", "")] set {
				try {
					JniArgumentValue* __args = stackalloc JniArgumentValue [1];
					__args [0] = new JniArgumentValue ((value == null) ? IntPtr.Zero : ((global::Java.Lang.Object) value).Handle);
					// Static Java call; null is passed through as a Java null.
					_members.StaticMethods.InvokeVoidMethod ("setLanguage.(Lrentevia/code/language/Language;)V", __args);
				} finally {
					// Keeps the language wrapper reachable until setLanguage returns.
					global::System.GC.KeepAlive (value);
				}
			}
		}

		/// <summary>
		/// Cached delegate for n_CancelTokenize, built once on first request.
		/// </summary>
		static Delegate? cb_cancelTokenize;
#pragma warning disable 0169
		/// <summary>
		/// Named in the Register attribute of CancelTokenize, so a managed override can be reached
		/// from Java.
		/// </summary>
		static Delegate GetCancelTokenizeHandler ()
		{
			if (cb_cancelTokenize == null)
				cb_cancelTokenize = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V)n_CancelTokenize);
			return cb_cancelTokenize;
		}

		static void n_CancelTokenize (IntPtr jnienv, IntPtr native__this)
		{
			// The this reference belongs to the Java caller, hence DoNotTransfer.
			global::Rentevia.Code.Lexer __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Lexer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			// A virtual call, so the managed override, if any, is what runs.
			__this.CancelTokenize ();
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/method[@name='cancelTokenize' and count(parameter)=0]"
		[Register ("cancelTokenize", "()V", "GetCancelTokenizeHandler")]
		public virtual unsafe void CancelTokenize ()
		{
			// Virtual Java dispatch, so a Java subclass's cancelTokenize is the one invoked.
			_members.InstanceMethods.InvokeVirtualVoidMethod ("cancelTokenize.()V", this, null);
		}

		/// <summary>
		/// Cached delegate for n_Tokenize_Lrentevia_code_DocumentProvider_, created once by the
		/// handler below.
		/// </summary>
		static Delegate? cb_tokenize_Lrentevia_code_DocumentProvider_;
#pragma warning disable 0169
		static Delegate GetTokenize_Lrentevia_code_DocumentProvider_Handler ()
		{
			if (cb_tokenize_Lrentevia_code_DocumentProvider_ == null)
				cb_tokenize_Lrentevia_code_DocumentProvider_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V)n_Tokenize_Lrentevia_code_DocumentProvider_);
			return cb_tokenize_Lrentevia_code_DocumentProvider_;
		}

		/// <summary>
		/// Java entry point for tokenize on a managed subclass; neither reference is taken over,
		/// since both still belong to the Java caller.
		/// </summary>
		static void n_Tokenize_Lrentevia_code_DocumentProvider_ (IntPtr jnienv, IntPtr native__this, IntPtr native_hDoc)
		{
			global::Rentevia.Code.Lexer __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Lexer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
			global::Rentevia.Code.DocumentProvider? p0 = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (native_hDoc, JniHandleOwnership.DoNotTransfer);
			// The virtual call lets a managed override of Tokenize receive the document.
			__this.Tokenize (p0);
		}
#pragma warning restore 0169

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer']/method[@name='tokenize' and count(parameter)=1 and parameter[1][@type='rentevia.code.DocumentProvider']]"
		[Register ("tokenize", "(Lrentevia/code/DocumentProvider;)V", "GetTokenize_Lrentevia_code_DocumentProvider_Handler")]
		public virtual unsafe void Tokenize (global::Rentevia.Code.DocumentProvider? hDoc)
		{
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null document reaches Java as a null reference; other documents pass their own
				// handle.
				__args [0] = new JniArgumentValue ((hDoc == null) ? IntPtr.Zero : ((global::Java.Lang.Object) hDoc).Handle);
				// Virtual dispatch on the Java side, so a Java subclass's tokenize runs.
				_members.InstanceMethods.InvokeVirtualVoidMethod ("tokenize.(Lrentevia/code/DocumentProvider;)V", this, __args);
			} finally {
				// Keeps hDoc reachable until the Java call returns, so its handle stays valid
				// throughout.
				global::System.GC.KeepAlive (hDoc);
			}
		}

		// Metadata.xml XPath interface reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer.LexCallback']"
		[Register ("rentevia/code/Lexer$LexCallback", "", "Rentevia.Code.Lexer/ILexCallbackInvoker")]
		public interface ILexCallback : IJavaObject, IDisposable, IJavaPeerable {

			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code']/class[@name='Lexer.LexCallback']/method[@name='lexDone' and count(parameter)=1 and parameter[1][@type='java.util.List']]"
			[Register ("lexDone", "(Ljava/util/List;)V", "GetLexDone_Ljava_util_List_Handler:Rentevia.Code.Lexer/ILexCallbackInvoker, LuaEditor")]
			void LexDone (global::System.Collections.Generic.IList<global::Rentevia.Code.Pair>? p0);

		}

		[global::Android.Runtime.Register ("rentevia/code/Lexer$LexCallback", DoNotGenerateAcw=true)]
		internal class ILexCallbackInvoker : global::Java.Lang.Object, ILexCallback {
			/// <summary>
			/// This _members describes the interface class and feeds Validate, while class_ref
			/// below holds the object's concrete class.
			/// </summary>
			static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/Lexer$LexCallback", typeof (ILexCallbackInvoker));

			static IntPtr java_class_ref {
				get { return _members.JniPeerType.PeerReference.Handle; }
			}

			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			public override global::Java.Interop.JniPeerMembers JniPeerMembers {
				get { return _members; }
			}

			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			protected override IntPtr ThresholdClass {
				// Returns the object's concrete class captured in the constructor, not the
				// interface class.
				get { return class_ref; }
			}

			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			protected override global::System.Type ThresholdType {
				get { return _members.ManagedPeerType; }
			}

			/// <summary>
			/// Global reference to the wrapped object's runtime class, released in Dispose.
			/// </summary>
			IntPtr class_ref;

			public static new ILexCallback? GetObject (IntPtr handle, JniHandleOwnership transfer)
			{
				return global::Java.Lang.Object.GetObject<Lexer.ILexCallback> (handle, transfer);
			}

			/// <summary>
			/// Evaluated as the base constructor's argument, so it runs before the handle is taken.
			/// A Java object that does not implement LexCallback is refused with
			/// InvalidCastException naming its class.
			/// </summary>
			static IntPtr Validate (IntPtr handle)
			{
				if (!JNIEnv.IsInstanceOf (handle, java_class_ref))
					throw new InvalidCastException (string.Format ("Unable to convert instance of type '{0}' to type '{1}'.",
							JNIEnv.GetClassNameFromInstance (handle), "rentevia.code.Lexer.LexCallback"));
				return handle;
			}
			
			protected override void Dispose (bool disposing)
			{
				// Deletes the global class reference once and zeroes the field, so a second
				// Dispose does not delete it again; the base class then releases the object
				// reference.
				if (this.class_ref != IntPtr.Zero)
					JNIEnv.DeleteGlobalRef (this.class_ref);
				this.class_ref = IntPtr.Zero;
				base.Dispose (disposing);
			}

			public ILexCallbackInvoker (IntPtr handle, JniHandleOwnership transfer) : base (Validate (handle), transfer)
			{
				// The runtime class arrives as a local reference. It is promoted to a global
				// reference so it stays valid across later calls, and then the local one is freed.
				IntPtr local_ref = JNIEnv.GetObjectClass (((global::Java.Lang.Object) this).Handle);
				this.class_ref = JNIEnv.NewGlobalRef (local_ref);
				JNIEnv.DeleteLocalRef (local_ref);
			}

			static Delegate? cb_lexDone_Ljava_util_List_;
#pragma warning disable 0169
			/// <summary>
			/// Named in the interface's Register attribute, so Java calls to lexDone on a managed
			/// implementation reach n_LexDone_Ljava_util_List_.
			/// </summary>
			static Delegate GetLexDone_Ljava_util_List_Handler ()
			{
				if (cb_lexDone_Ljava_util_List_ == null)
					cb_lexDone_Ljava_util_List_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V)n_LexDone_Ljava_util_List_);
				return cb_lexDone_Ljava_util_List_;
			}

			static void n_LexDone_Ljava_util_List_ (IntPtr jnienv, IntPtr native__this, IntPtr native_p0)
			{
				global::Rentevia.Code.Lexer.ILexCallback __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Lexer.ILexCallback> (jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
				// The list is wrapped without taking ownership, because the Java caller still
				// holds the reference; elements are read as Pair peers.
				global::System.Collections.Generic.IList<global::Rentevia.Code.Pair>? p0 = global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.FromJniHandle (native_p0, JniHandleOwnership.DoNotTransfer);
				__this.LexDone (p0);
			}
#pragma warning restore 0169

			/// <summary>
			/// Method ID for lexDone, looked up on the first call against this object's own class
			/// and reused for later calls on the same instance.
			/// </summary>
			IntPtr id_lexDone_Ljava_util_List_;
			public unsafe void LexDone (global::System.Collections.Generic.IList<global::Rentevia.Code.Pair>? p0)
			{
				if (id_lexDone_Ljava_util_List_ == IntPtr.Zero)
					id_lexDone_Ljava_util_List_ = JNIEnv.GetMethodID (class_ref, "lexDone", "(Ljava/util/List;)V");
				// The managed list becomes a local reference for this call and is deleted once the
				// call returns.
				IntPtr native_p0 = global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.ToLocalJniHandle (p0);
				JValue* __args = stackalloc JValue [1];
				__args [0] = new JValue (native_p0);
				// CallVoidMethod dispatches virtually, so the Java object's own lexDone runs.
				JNIEnv.CallVoidMethod  (((global::Java.Lang.Object) this).Handle, id_lexDone_Ljava_util_List_, __args);
				JNIEnv.DeleteLocalRef (native_p0);
			}

		}
	}
}
