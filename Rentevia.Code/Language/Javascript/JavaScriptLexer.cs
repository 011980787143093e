/*
 * Wraps a Java lexer that reads JavaScript source from a java.io.Reader and returns one
 * JavaScriptType token for each Yylex call. A caller builds it over a Reader, or rebinds it with
 * Yyreset, and then calls Yylex repeatedly. The matched text is read through Yytext, Yylength and
 * Yycharat. Yybegin and Yystate set and read the lexical state as an int. Yylex and Yypushback are
 * virtual and have native callbacks registered, so a managed subclass that overrides them is also
 * reached from Java. The other methods call the Java code non-virtually.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language.Javascript
{
	[global::Android.Runtime.Register ("rentevia/code/language/javascript/JavaScriptLexer", DoNotGenerateAcw=true)]
	public partial class JavaScriptLexer : global::Java.Lang.Object
	{
		/// <summary>
		/// These values are copied from Java constants. Because they are C# const, they are
		/// compiled into every caller, so a change on the Java side needs a matching edit here and
		/// a rebuild of the callers.
		/// </summary>
		[Register ("CHARLITERAL")]
		public const int Charliteral = 4;

		[Register ("STRING")]
		public const int String = 2;

		[Register ("YYEOF")]
		public const int Yyeof = -1;

		[Register ("YYINITIAL")]
		public const int Yyinitial = 0;

		/// <summary>
		/// Member table for this Java class; the string must match the Java class name exactly.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/language/javascript/JavaScriptLexer", typeof (JavaScriptLexer));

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
		/// Used by the runtime to wrap a lexer that already exists on the Java side.
		/// </summary>
		protected JavaScriptLexer (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer)
		{
		}

		[Register (".ctor", "(Ljava/io/Reader;)V", "")]
		public unsafe JavaScriptLexer (global::Java.IO.Reader @in) : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			const string __id = "(Ljava/io/Reader;)V";

			// If the handle is already set, the Java object exists and is being activated into
			// this managed peer, so no second Java instance is created.
			if (((global::Java.Lang.Object) this).Handle != IntPtr.Zero)
				return;

			try {
				// One-slot argument buffer on the stack. A null reader is passed to Java as a null
				// reference.
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue ((@in == null) ? IntPtr.Zero : ((global::Java.Lang.Object) @in).Handle);
				// Passing the runtime type lets a managed subclass get its own Java peer.
				// SetHandle has to run before FinishCreateInstance so the constructor call has a
				// target object.
				var __r = _members.InstanceMethods.StartCreateInstance (__id, ((object) this).GetType (), __args);
				SetHandle (__r.Handle, JniHandleOwnership.TransferLocalRef);
				_members.InstanceMethods.FinishCreateInstance (__id, this, __args);
			} finally {
				// Keeps the Reader wrapper from being collected while Java is still using its
				// handle during construction.
				global::System.GC.KeepAlive (@in);
			}
		}

		[Register ("yybegin", "(I)V", "")]
		public unsafe void Yybegin (int newState)
		{
			const string __id = "yybegin.(I)V";
			// The new state is passed as a single JNI int. Valid values are those the Java lexer
			// defines, such as the constants above.
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (newState);
			_members.InstanceMethods.InvokeNonvirtualVoidMethod (__id, this, __args);
		}

		[Register ("yycharat", "(I)C", "")]
		public unsafe char Yycharat (int pos)
		{
			const string __id = "yycharat.(I)C";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (pos);
			// The Java char maps directly to a C# char.
			return _members.InstanceMethods.InvokeNonvirtualCharMethod (__id, this, __args);
		}

		[Register ("yyclose", "()V", "")]
		public unsafe void Yyclose ()
		{
			const string __id = "yyclose.()V";
			_members.InstanceMethods.InvokeNonvirtualVoidMethod (__id, this, null);
		}

		[Register ("yylength", "()I", "")]
		public unsafe int Yylength ()
		{
			const string __id = "yylength.()I";
			return _members.InstanceMethods.InvokeNonvirtualInt32Method (__id, this, null);
		}

		/// <summary>
		/// Delegate cached on first request, so Java can call the managed Yylex. It is not locked,
		/// so two concurrent first calls may each build an equivalent delegate.
		/// </summary>
		static Delegate cb_yylex;

		static Delegate GetYylexHandler ()
		{
			if (cb_yylex == null)
				cb_yylex = JNINativeWrapper.CreateDelegate (new _JniMarshal_PP_L (n_Yylex));
			return cb_yylex;
		}

		/// <summary>
		/// Java calls this for yylex. It finds the managed peer without taking over the borrowed
		/// reference, calls the Yylex override if there is one, and returns a fresh local reference
		/// for Java to own.
		/// </summary>
		static IntPtr n_Yylex (IntPtr jnienv, IntPtr native__this)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Javascript.JavaScriptLexer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			return JNIEnv.ToLocalJniHandle (__this.Yylex ());
		}

		[Register ("yylex", "()Lrentevia/code/language/javascript/JavaScriptType;", "GetYylexHandler")]
		public virtual unsafe global::Rentevia.Code.Language.Javascript.JavaScriptType Yylex ()
		{
			const string __id = "yylex.()Lrentevia/code/language/javascript/JavaScriptType;";
			// Virtual invocation, so an override in a Java subclass is honoured as well.
			var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
			return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Javascript.JavaScriptType> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
		}

		static Delegate cb_yypushback_I;

		/// <summary>
		/// Built once and cached in the same way as the Yylex handler.
		/// </summary>
		static Delegate GetYypushback_IHandler ()
		{
			if (cb_yypushback_I == null)
				cb_yypushback_I = JNINativeWrapper.CreateDelegate (new _JniMarshal_PPI_V (n_Yypushback_I));
			return cb_yypushback_I;
		}

		/// <summary>
		/// Java calls this for yypushback. It finds the managed peer and forwards the count to the
		/// virtual Yypushback.
		/// </summary>
		static void n_Yypushback_I (IntPtr jnienv, IntPtr native__this, int number)
		{
			var __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Javascript.JavaScriptLexer> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
			__this.Yypushback (number);
		}

		[Register ("yypushback", "(I)V", "GetYypushback_IHandler")]
		public virtual unsafe void Yypushback (int number)
		{
			const string __id = "yypushback.(I)V";
			JniArgumentValue* __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (number);
			// Virtual invocation, so an override in a Java subclass is honoured as well.
			_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
		}

		[Register ("yyreset", "(Ljava/io/Reader;)V", "")]
		public unsafe void Yyreset (global::Java.IO.Reader reader)
		{
			const string __id = "yyreset.(Ljava/io/Reader;)V";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// A null reader is passed as a null reference. KeepAlive below keeps a non-null
				// reader alive until the call returns.
				__args [0] = new JniArgumentValue ((reader == null) ? IntPtr.Zero : ((global::Java.Lang.Object) reader).Handle);
				_members.InstanceMethods.InvokeNonvirtualVoidMethod (__id, this, __args);
			} finally {
				global::System.GC.KeepAlive (reader);
			}
		}

		[Register ("yystate", "()I", "")]
		public unsafe int Yystate ()
		{
			const string __id = "yystate.()I";
			return _members.InstanceMethods.InvokeNonvirtualInt32Method (__id, this, null);
		}

		[Register ("yytext", "()Ljava/lang/String;", "")]
		public unsafe string Yytext ()
		{
			const string __id = "yytext.()Ljava/lang/String;";
			var __rm = _members.InstanceMethods.InvokeNonvirtualObjectMethod (__id, this, null);
			// GetString copies the Java string into a managed string and releases the local
			// reference.
			return JNIEnv.GetString (__rm.Handle, JniHandleOwnership.TransferLocalRef);
		}
	}
}
