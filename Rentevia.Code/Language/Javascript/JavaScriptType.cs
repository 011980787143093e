/*
 * Mirrors a Java enum of JavaScript token kinds, which JavaScriptLexer.Yylex returns. The kinds
 * include identifiers, keywords, literals, brackets, operators, comments and whitespace. Each
 * constant property reads its Java static field through GetField on every access and caches
 * nothing, so code that checks token kinds in a tight loop may want to keep the values it needs.
 * ValueOf and Values call the enum's static valueOf and values methods. The internal constructor
 * means managed code cannot create new kinds; it only wraps existing Java constants.
 */
using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language.Javascript
{
	[global::Android.Runtime.Register ("rentevia/code/language/javascript/JavaScriptType", DoNotGenerateAcw=true)]
	public sealed partial class JavaScriptType : global::Java.Lang.Enum
	{
		/// <summary>
		/// Member table for the Java enum class; the string must match the Java class name exactly.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/language/javascript/JavaScriptType", typeof (JavaScriptType));

		/// <summary>
		/// id is the field name followed by the JNI type descriptor of the field. The local
		/// reference from the field read goes to the wrapper, which releases it.
		/// </summary>
		static JavaScriptType GetField (string id)
		{
			var __v = _members.StaticFields.GetObjectValue (id);
			return global::Java.Lang.Object.GetObject<JavaScriptType> (__v.Handle, JniHandleOwnership.TransferLocalRef);
		}

		/// <summary>
		/// Each property name must match its Java field name, and the descriptor after the dot must
		/// name this enum type, or the lookup fails at runtime.
		/// </summary>
		[Register ("CHARACTER_LITERAL")]
		public static JavaScriptType CharacterLiteral {
			get { return GetField ("CHARACTER_LITERAL.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("COMMA")]
		public static JavaScriptType Comma {
			get { return GetField ("COMMA.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("COMMENT")]
		public static JavaScriptType Comment {
			get { return GetField ("COMMENT.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("DEFINE_LINE")]
		public static JavaScriptType DefineLine {
			get { return GetField ("DEFINE_LINE.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("DOT")]
		public static JavaScriptType Dot {
			get { return GetField ("DOT.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		/// <summary>
		/// Read from the Java EOF constant in the same way as every other kind.
		/// </summary>
		[Register ("EOF")]
		public static JavaScriptType Eof {
			get { return GetField ("EOF.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("FLOATING_POINT_LITERAL")]
		public static JavaScriptType FloatingPointLiteral {
			get { return GetField ("FLOATING_POINT_LITERAL.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("IDENTIFIER")]
		public static JavaScriptType Identifier {
			get { return GetField ("IDENTIFIER.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("INTEGER_LITERAL")]
		public static JavaScriptType IntegerLiteral {
			get { return GetField ("INTEGER_LITERAL.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("KEYWORD")]
		public static JavaScriptType Keyword {
			get { return GetField ("KEYWORD.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("LBRACE")]
		public static JavaScriptType Lbrace {
			get { return GetField ("LBRACE.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("LBRACK")]
		public static JavaScriptType Lbrack {
			get { return GetField ("LBRACK.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("LPAREN")]
		public static JavaScriptType Lparen {
			get { return GetField ("LPAREN.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("OPERATOR")]
		public static JavaScriptType Operator {
			get { return GetField ("OPERATOR.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("PRETREATMENT_LINE")]
		public static JavaScriptType PretreatmentLine {
			get { return GetField ("PRETREATMENT_LINE.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("RBRACE")]
		public static JavaScriptType Rbrace {
			get { return GetField ("RBRACE.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("RBRACK")]
		public static JavaScriptType Rbrack {
			get { return GetField ("RBRACK.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("RPAREN")]
		public static JavaScriptType Rparen {
			get { return GetField ("RPAREN.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("SEMICOLON")]
		public static JavaScriptType Semicolon {
			get { return GetField ("SEMICOLON.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		/// <summary>
		/// String and StringLiteral are two separate Java constants, so a check must name the one
		/// the lexer actually returns.
		/// </summary>
		[Register ("STRING")]
		public static JavaScriptType String {
			get { return GetField ("STRING.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("STRING_LITERAL")]
		public static JavaScriptType StringLiteral {
			get { return GetField ("STRING_LITERAL.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

		[Register ("WHITE_SPACE")]
		public static JavaScriptType WhiteSpace {
			get { return GetField ("WHITE_SPACE.Lrentevia/code/language/javascript/JavaScriptType;"); }
		}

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
		/// Only the runtime calls this, to wrap an existing Java enum constant.
		/// </summary>
		internal JavaScriptType (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer)
		{
		}

		[Register ("valueOf", "(Ljava/lang/String;)Lrentevia/code/language/javascript/JavaScriptType;", "")]
		public static unsafe JavaScriptType ValueOf (string name)
		{
			const string __id = "valueOf.(Ljava/lang/String;)Lrentevia/code/language/javascript/JavaScriptType;";
			// Creates a Java string for the name. Its local reference is deleted in finally even
			// if valueOf throws, which Java's enum valueOf does when no constant has that name.
			IntPtr native_name = JNIEnv.NewString (name);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_name);
				var __rm = _members.StaticMethods.InvokeObjectMethod (__id, __args);
				return global::Java.Lang.Object.GetObject<JavaScriptType> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
			} finally {
				JNIEnv.DeleteLocalRef (native_name);
			}
		}

		[Register ("values", "()[Lrentevia/code/language/javascript/JavaScriptType;", "")]
		public static unsafe JavaScriptType[] Values ()
		{
			const string __id = "values.()[Lrentevia/code/language/javascript/JavaScriptType;";
			var __rm = _members.StaticMethods.InvokeObjectMethod (__id, null);
			// Copies the Java array into a new managed array, in Java's declaration order, and
			// releases the local reference.
			return (JavaScriptType[]) JNIEnv.GetArray (__rm.Handle, JniHandleOwnership.TransferLocalRef, typeof (JavaScriptType));
		}
	}
}
