/*
 * Lets managed code create and call the Java class rentevia/code/language/LexerTokenizer, whose
 * tokenize method takes a DocumentProvider and a Flag and returns an ArrayList of Pair. Managed
 * calls go through Tokenize, which passes the arguments' JNI handles to the Java method via the
 * cached _members. Java calls to tokenize on a managed subclass that overrides Tokenize come back
 * through n_Tokenize, whose delegate is built once by the handler named in the Register attribute.
 * The public constructor creates the Java object, so a managed subclass gets its own Java peer.
 */
using System;
using System.Collections.Generic;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language {
	// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language']/class[@name='LexerTokenizer']"
	[global::Android.Runtime.Register ("rentevia/code/language/LexerTokenizer", DoNotGenerateAcw=true)]
	public class LexerTokenizer : global::Java.Lang.Object {
		internal static IntPtr class_ref {
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			get { return _members; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override IntPtr ThresholdClass {
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		[global::System.ComponentModel.EditorBrowsableAttribute (global::System.ComponentModel.EditorBrowsableState.Advanced)]
		protected override global::System.Type ThresholdType {
			get { return _members.ManagedPeerType; }
		}

		protected LexerTokenizer (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/LexerTokenizer", typeof (LexerTokenizer));

		/// <summary>
		/// Marshalling delegate for n_Tokenize; null until the handler is first asked for it, then
		/// reused for every later request.
		/// </summary>
		static Delegate cb_tokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_;
#pragma warning disable 0169
		static Delegate GetTokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_Handler ()
		{
			if (cb_tokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_ == null)
				cb_tokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLL_L) n_Tokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_);
			return cb_tokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_;
		}

		/// <summary>
		/// Entry point for Java calls to tokenize on the peer of a managed subclass: it finds the
		/// managed objects behind the three handles and runs the virtual Tokenize, so the managed
		/// override executes.
		/// </summary>
		static IntPtr n_Tokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_ (IntPtr jnienv, IntPtr native__this, IntPtr native_hDoc, IntPtr native__abort)
		{
			// DoNotTransfer because these references belong to the Java caller for the duration of
			// the call and the wrappers must not release them.
			global::Rentevia.Code.Language.LexerTokenizer __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.LexerTokenizer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			global::Rentevia.Code.DocumentProvider hDoc = global::Java.Lang.Object.GetObject<global::Rentevia.Code.DocumentProvider> (native_hDoc, JniHandleOwnership.DoNotTransfer);
			global::Rentevia.Code.Flag _abort = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Flag> (native__abort, JniHandleOwnership.DoNotTransfer);
			global::System.Collections.Generic.IList<global::Rentevia.Code.Pair> __ret = __this.Tokenize (hDoc, _abort);
			// The managed list is turned into a new local reference that goes back to Java as the
			// result.
			return JavaList<global::Rentevia.Code.Pair>.ToLocalJniHandle (__ret);
		}
#pragma warning restore 0169

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.language']/class[@name='LexerTokenizer']/constructor[@name='LexerTokenizer' and count(parameter)=0]"
		[Register (".ctor", "()V", "")]
		public unsafe LexerTokenizer () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// Handle is already non-zero when the Java object exists first and this constructor
			// runs while the managed peer is attached to it; no second Java object is made then.
			if (Handle != IntPtr.Zero)
				return;

			// Using this.GetType() makes a managed subclass get an instance of its own Java class;
			// SetHandle links the new reference to this object before FinishCreateInstance runs
			// the ()V constructor.
			global::Java.Interop.JniObjectReference __r = _members.InstanceMethods.StartCreateInstance ("()V", this.GetType (), null);
			SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		}

		public static unsafe global::Rentevia.Code.Language.LexerTokenizer Instance {
			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/class[@name='LexerTokenizer']/method[@name='getInstance' and count(parameter)=0]"
			[Register ("getInstance", "()Lrentevia/code/language/LexerTokenizer;", "")]
			get {
				return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.LexerTokenizer> (_members.StaticMethods.InvokeObjectMethod ("getInstance.()Lrentevia/code/language/LexerTokenizer;", null).Handle, Android.Runtime.JniHandleOwnership.TransferLocalRef);
			}
		}

		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language']/class[@name='LexerTokenizer']/method[@name='tokenize' and count(parameter)=2 and parameter[1][@type='rentevia.code.DocumentProvider'] and parameter[2][@type='rentevia.code.Flag']]"
		[Register ("tokenize", "(Lrentevia/code/DocumentProvider;Lrentevia/code/Flag;)Ljava/util/ArrayList;", "GetTokenize_Lrentevia_code_DocumentProvider_Lrentevia_code_Flag_Handler")]
		public virtual unsafe global::System.Collections.Generic.IList<global::Rentevia.Code.Pair> Tokenize (global::Rentevia.Code.DocumentProvider hDoc, global::Rentevia.Code.Flag _abort)
		{
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				// A null argument goes across as a zero handle, which Java sees as null.
				__args [0] = new JniArgumentValue (hDoc == null ? IntPtr.Zero : ((global::Java.Lang.Object) hDoc).Handle);
				__args [1] = new JniArgumentValue ((_abort == null) ? IntPtr.Zero : ((global::Java.Lang.Object) _abort).Handle);
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod ("tokenize.(Lrentevia/code/DocumentProvider;Lrentevia/code/Flag;)Ljava/util/ArrayList;", this, __args);
				// The returned ArrayList is wrapped as a JavaList over the Java list;
				// TransferLocalRef gives the wrapper ownership of the local reference.
				return global::Android.Runtime.JavaList<global::Rentevia.Code.Pair>.FromJniHandle (__rm.Handle, JniHandleOwnership.TransferLocalRef);
			} finally {
				// Keeps both argument wrappers reachable until the Java call returns; otherwise a
				// collection during the call could release the Java references whose raw handles
				// were already passed.
				global::System.GC.KeepAlive (hDoc);
				global::System.GC.KeepAlive (_abort);
			}
		}
	}
}
