/*
 * Mirrors a Java enum as a sealed subclass of Java.Lang.Enum, so each C# property below stands for
 * one Java constant and is read across JNI on every access. The getters, ValueOf and Values all go
 * through the single static _members table, which finds fields and methods by a
 * name-plus-signature key and hands each returned local reference to the wrapping call with
 * TransferLocalRef. No property stores its result: the Java class owns the constants and the
 * wrappers only look them up. ValueOf and Values turn a name or the whole set into constants; they
 * work with the Java spellings such as WHITE_SPACE, not the C# property names.
 */
using Android.Runtime;
using Java.Interop;
using System;

namespace Rentevia.Code.Language.Lua
{
    // Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']"
    [global::Android.Runtime.Register("rentevia/code/language/lua/LuaType", DoNotGenerateAcw = true)]
    public sealed class LuaType : global::Java.Lang.Enum
    {

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='AND']"
        [Register("AND")]
        public static global::Rentevia.Code.Language.Lua.LuaType And
        {
            get
            {
                // Reads the static field AND by its key, the field name followed by its JNI type
                // signature; the result wraps the Java constant itself, and a new JNI read happens
                // on every access.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("AND.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='ASSIGN']"
        [Register("ASSIGN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Assign
        {
            get
            {
                // Same read for the Java field ASSIGN; a caller using this in a loop pays a JNI
                // field read each time, so keeping the result in a local is cheaper.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("ASSIGN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='AT']"
        [Register("AT")]
        public static global::Rentevia.Code.Language.Lua.LuaType At
        {
            get
            {
                // Whichever static field is read first, JNI initialises the Java class during that
                // lookup, which is when the Java enum creates all its constants; later reads such
                // as this one for AT fetch a stored reference.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("AT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BAD_CHARACTER']"
        [Register("BAD_CHARACTER")]
        public static global::Rentevia.Code.Language.Lua.LuaType BadCharacter
        {
            get
            {
                // If the Java class had no field named BAD_CHARACTER, the field lookup would fail
                // on this read and raise a Java error here, not when the type loads.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BAD_CHARACTER.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BIT_AND']"
        [Register("BIT_AND")]
        public static global::Rentevia.Code.Language.Lua.LuaType BitAnd
        {
            get
            {
                // BitAnd is only the C# name; ValueOf needs the Java spelling BIT_AND to return
                // this same constant.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BIT_AND.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BIT_LTLT']"
        [Register("BIT_LTLT")]
        public static global::Rentevia.Code.Language.Lua.LuaType BitLtlt
        {
            get
            {
                // Reads BIT_LTLT, named as the Java enum names it; the Register attribute above
                // ties this property to that field.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BIT_LTLT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BIT_OR']"
        [Register("BIT_OR")]
        public static global::Rentevia.Code.Language.Lua.LuaType BitOr
        {
            get
            {
                // GetObject with TransferLocalRef takes over the local reference returned by
                // GetObjectValue and deletes it, so no local reference for BIT_OR is left behind.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BIT_OR.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BIT_RTRT']"
        [Register("BIT_RTRT")]
        public static global::Rentevia.Code.Language.Lua.LuaType BitRtrt
        {
            get
            {
                // Reads BIT_RTRT; the result is a property value read at run time, not a C#
                // constant, so it cannot serve as a constant case label in a C# switch.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BIT_RTRT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BIT_TILDE']"
        [Register("BIT_TILDE")]
        public static global::Rentevia.Code.Language.Lua.LuaType BitTilde
        {
            get
            {
                // Reads BIT_TILDE; Equals between two wrappers of the same Java constant returns
                // true because it compares the underlying Java objects.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BIT_TILDE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BLOCK_COMMENT']"
        [Register("BLOCK_COMMENT")]
        public static global::Rentevia.Code.Language.Lua.LuaType BlockComment
        {
            get
            {
                // Reads BLOCK_COMMENT; Ordinal() from the Java.Lang.Enum base gives the constant's
                // position in the Java declaration, which need not match the alphabetical order of
                // these properties.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BLOCK_COMMENT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='BREAK']"
        [Register("BREAK")]
        public static global::Rentevia.Code.Language.Lua.LuaType Break
        {
            get
            {
                // Reads BREAK; the generic argument makes GetObject build or find a LuaType peer,
                // through the internal constructor below when a new one is needed.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("BREAK.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='CASE']"
        [Register("CASE")]
        public static global::Rentevia.Code.Language.Lua.LuaType Case
        {
            get
            {
                // Reads CASE; a null handle would make GetObject return null, but a Java enum
                // constant field is set during class initialisation, so a LuaType comes back.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("CASE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='COLON']"
        [Register("COLON")]
        public static global::Rentevia.Code.Language.Lua.LuaType Colon
        {
            get
            {
                // Reads COLON; the key must match the Java field exactly, so renaming the Java
                // constant breaks only this getter, and only at run time.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("COLON.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='COMMA']"
        [Register("COMMA")]
        public static global::Rentevia.Code.Language.Lua.LuaType Comma
        {
            get
            {
                // Reads COMMA; like every getter here it is static with no setter, matching the
                // Java constants, which are static final fields.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("COMMA.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='CONCAT']"
        [Register("CONCAT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Concat
        {
            get
            {
                // Reads CONCAT on each call; the property keeps nothing between calls.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("CONCAT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='CONTINUE']"
        [Register("CONTINUE")]
        public static global::Rentevia.Code.Language.Lua.LuaType Continue
        {
            get
            {
                // Reads CONTINUE; Name() on the result returns the Java spelling CONTINUE, not the
                // C# name Continue.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("CONTINUE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DEFAULT']"
        [Register("DEFAULT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Default
        {
            get
            {
                // Reads DEFAULT; the capitalised property name Default does not clash with the
                // lower-case C# keyword default.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DEFAULT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DIV']"
        [Register("DIV")]
        public static global::Rentevia.Code.Language.Lua.LuaType Div
        {
            get
            {
                // Reads DIV; the returned wrapper keeps its own reference to the Java constant,
                // apart from the local reference released during this call.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DIV.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DO']"
        [Register("DO")]
        public static global::Rentevia.Code.Language.Lua.LuaType Do
        {
            get
            {
                // Reads DO; the link between the C# name Do and the Java field comes from the
                // Register attribute and the key string, not from any naming rule.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DO.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DOC_COMMENT']"
        [Register("DOC_COMMENT")]
        public static global::Rentevia.Code.Language.Lua.LuaType DocComment
        {
            get
            {
                // Reads DOC_COMMENT; ValueOf("DOC_COMMENT") yields the same Java constant, while
                // ValueOf("DocComment") matches no constant and the Java side throws.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DOC_COMMENT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DOT']"
        [Register("DOT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Dot
        {
            get
            {
                // Reads DOT; _members resolves the static field ID once and reuses it, so only the
                // first read of each field pays for the lookup.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DOT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DOUBLE_COLON']"
        [Register("DOUBLE_COLON")]
        public static global::Rentevia.Code.Language.Lua.LuaType DoubleColon
        {
            get
            {
                // Reads DOUBLE_COLON; the key pairs the field name with its type signature because
                // JNI finds static fields by both.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DOUBLE_COLON.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='DOUBLE_DIV']"
        [Register("DOUBLE_DIV")]
        public static global::Rentevia.Code.Language.Lua.LuaType DoubleDiv
        {
            get
            {
                // Reads DOUBLE_DIV, a separate constant from DIV, so Equals between the two always
                // returns false.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("DOUBLE_DIV.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='ELLIPSIS']"
        [Register("ELLIPSIS")]
        public static global::Rentevia.Code.Language.Lua.LuaType Ellipsis
        {
            get
            {
                // Reads ELLIPSIS; code that uses the value many times should store it once, since
                // each read makes a JNI call and a peer lookup.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("ELLIPSIS.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='ELSE']"
        [Register("ELSE")]
        public static global::Rentevia.Code.Language.Lua.LuaType Else
        {
            get
            {
                // Reads ELSE with the same static-field read and TransferLocalRef wrapping as the
                // getters above.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("ELSE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='ELSEIF']"
        [Register("ELSEIF")]
        public static global::Rentevia.Code.Language.Lua.LuaType Elseif
        {
            get
            {
                // Reads ELSEIF, distinct from ELSE even though the names share a prefix; the Java
                // valueOf matches whole names, case-sensitively.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("ELSEIF.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='END']"
        [Register("END")]
        public static global::Rentevia.Code.Language.Lua.LuaType End
        {
            get
            {
                // Reads END; ENDREGION below is a separate Java field with its own key.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("END.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='ENDREGION']"
        [Register("ENDREGION")]
        public static global::Rentevia.Code.Language.Lua.LuaType Endregion
        {
            get
            {
                // Reads ENDREGION; the C# property is Endregion, one word with one capital,
                // following the Java name.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("ENDREGION.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='EQ']"
        [Register("EQ")]
        public static global::Rentevia.Code.Language.Lua.LuaType Eq
        {
            get
            {
                // Reads EQ; the two-letter Java name maps to the C# property Eq, and ValueOf needs
                // the upper-case form.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("EQ.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='EXP']"
        [Register("EXP")]
        public static global::Rentevia.Code.Language.Lua.LuaType Exp
        {
            get
            {
                // Reads EXP through the same cached field lookup; nothing about the constant is
                // computed on the managed side.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("EXP.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='FALSE']"
        [Register("FALSE")]
        public static global::Rentevia.Code.Language.Lua.LuaType False
        {
            get
            {
                // Reads FALSE; this property is a LuaType, not a bool, so it cannot stand in for
                // the C# literal false.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("FALSE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='FOR']"
        [Register("FOR")]
        public static global::Rentevia.Code.Language.Lua.LuaType For
        {
            get
            {
                // Reads FOR; Name() on the result gives FOR, and ToString() returns whatever the
                // Java toString of the constant returns.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("FOR.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='FUNCTION']"
        [Register("FUNCTION")]
        public static global::Rentevia.Code.Language.Lua.LuaType Function
        {
            get
            {
                // Reads FUNCTION; each access crosses into Java, which matters when it is called
                // per character or per token.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("FUNCTION.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='GE']"
        [Register("GE")]
        public static global::Rentevia.Code.Language.Lua.LuaType Ge
        {
            get
            {
                // Reads GE; like LE, GT and LT it is a separate Java constant with its own field
                // key.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("GE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='GETN']"
        [Register("GETN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Getn
        {
            get
            {
                // Reads GETN, using the name the Java enum uses.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("GETN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='GOTO']"
        [Register("GOTO")]
        public static global::Rentevia.Code.Language.Lua.LuaType Goto
        {
            get
            {
                // Reads GOTO; the Java enum has exactly one instance of this constant, shared by
                // every caller.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("GOTO.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='GT']"
        [Register("GT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Gt
        {
            get
            {
                // Reads GT; the TransferLocalRef flag makes the local reference from the read
                // belong to GetObject instead of to this getter.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("GT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='IF']"
        [Register("IF")]
        public static global::Rentevia.Code.Language.Lua.LuaType If
        {
            get
            {
                // Reads IF; C# allows If as a property name because the keyword if is lower case,
                // the same rule that permits For, While and Return here.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("IF.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='IN']"
        [Register("IN")]
        public static global::Rentevia.Code.Language.Lua.LuaType In
        {
            get
            {
                // Reads IN; code needing every constant at once can call Values, a single Java
                // method call, instead of reading each property.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("IN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LABEL']"
        [Register("LABEL")]
        public static global::Rentevia.Code.Language.Lua.LuaType Label
        {
            get
            {
                // Reads LABEL; Equals against another LuaType wrapper compares the Java objects,
                // not the managed wrapper objects.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LABEL.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LBRACK']"
        [Register("LBRACK")]
        public static global::Rentevia.Code.Language.Lua.LuaType Lbrack
        {
            get
            {
                // Reads LBRACK; RBRACK below is its counterpart, but the two are independent Java
                // fields and nothing here links them.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LBRACK.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LCURLY']"
        [Register("LCURLY")]
        public static global::Rentevia.Code.Language.Lua.LuaType Lcurly
        {
            get
            {
                // Reads LCURLY; its counterpart RCURLY is read the same way further down.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LCURLY.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LE']"
        [Register("LE")]
        public static global::Rentevia.Code.Language.Lua.LuaType Le
        {
            get
            {
                // Reads LE; LEF below is a different field whose key differs by one letter, so a
                // typo in the key string could read the wrong constant or fail the lookup.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LEF']"
        [Register("LEF")]
        public static global::Rentevia.Code.Language.Lua.LuaType Lef
        {
            get
            {
                // Reads LEF, named as the Java enum names it.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LEF.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LOCAL']"
        [Register("LOCAL")]
        public static global::Rentevia.Code.Language.Lua.LuaType Local
        {
            get
            {
                // Reads LOCAL; as a static property it needs no LuaType instance and no earlier
                // call to ValueOf or Values.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LOCAL.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LONG_STRING']"
        [Register("LONG_STRING")]
        public static global::Rentevia.Code.Language.Lua.LuaType LongString
        {
            get
            {
                // Reads LONG_STRING; the C# name LongString drops the underscore, and the Register
                // attribute and key keep the Java spelling.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LONG_STRING.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LPAREN']"
        [Register("LPAREN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Lparen
        {
            get
            {
                // Reads LPAREN; RPAREN is read separately further down.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LPAREN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='LT']"
        [Register("LT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Lt
        {
            get
            {
                // Reads LT; Ordinal() on this and on GT gives their relative place in the Java
                // declaration, which these alphabetical properties do not show.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("LT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='MEAN']"
        [Register("MEAN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Mean
        {
            get
            {
                // Reads MEAN, using the Java field name as it stands.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("MEAN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='MINUS']"
        [Register("MINUS")]
        public static global::Rentevia.Code.Language.Lua.LuaType Minus
        {
            get
            {
                // Reads MINUS; a later read may return a different managed wrapper for the same
                // Java constant, so compare with Equals rather than by C# reference.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("MINUS.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='MOD']"
        [Register("MOD")]
        public static global::Rentevia.Code.Language.Lua.LuaType Mod
        {
            get
            {
                // Reads MOD through _members.StaticFields, which holds the field IDs for this Java
                // class only.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("MOD.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='MULT']"
        [Register("MULT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Mult
        {
            get
            {
                // Reads MULT; the signature part of the key names this enum type, so the Java
                // field must be declared with that type or the lookup fails.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("MULT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='NAME']"
        [Register("NAME")]
        public static global::Rentevia.Code.Language.Lua.LuaType Name
        {
            get
            {
                // Reads NAME; this static property is not the Name() instance method from
                // Java.Lang.Enum, which returns the Java name of whichever constant it is called
                // on.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("NAME.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='NE']"
        [Register("NE")]
        public static global::Rentevia.Code.Language.Lua.LuaType Ne
        {
            get
            {
                // Reads NE; it and EQ are separate constants, so a test for either must check
                // both.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("NE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='NEW_LINE']"
        [Register("NEW_LINE")]
        public static global::Rentevia.Code.Language.Lua.LuaType NewLine
        {
            get
            {
                // Reads NEW_LINE; despite the C# name it is only this enum constant and has
                // nothing to do with line-break strings.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("NEW_LINE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='NIL']"
        [Register("NIL")]
        public static global::Rentevia.Code.Language.Lua.LuaType Nil
        {
            get
            {
                // Reads NIL; the result is a LuaType object, not a C# null, because Java fills the
                // field when the class initialises.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("NIL.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='NOT']"
        [Register("NOT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Not
        {
            get
            {
                // Reads NOT by its name-and-signature key, like the getters above.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("NOT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='NUMBER']"
        [Register("NUMBER")]
        public static global::Rentevia.Code.Language.Lua.LuaType Number
        {
            get
            {
                // Reads NUMBER; like every read here it goes through the static field table, so no
                // Java method runs to produce it.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("NUMBER.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='OR']"
        [Register("OR")]
        public static global::Rentevia.Code.Language.Lua.LuaType Or
        {
            get
            {
                // Reads OR; ValueOf("OR") returns this constant but ValueOf("Or") does not,
                // because the Java match is case-sensitive.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("OR.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='PLUS']"
        [Register("PLUS")]
        public static global::Rentevia.Code.Language.Lua.LuaType Plus
        {
            get
            {
                // Reads PLUS; the generic argument already types the result as LuaType, so callers
                // need no cast.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("PLUS.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='RBRACK']"
        [Register("RBRACK")]
        public static global::Rentevia.Code.Language.Lua.LuaType Rbrack
        {
            get
            {
                // Reads RBRACK, the counterpart of LBRACK; each is looked up by its own key.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("RBRACK.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='RCURLY']"
        [Register("RCURLY")]
        public static global::Rentevia.Code.Language.Lua.LuaType Rcurly
        {
            get
            {
                // Reads RCURLY; a constant added on the Java side shows up in Values at once but
                // has no property until one like this is written.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("RCURLY.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='REGION']"
        [Register("REGION")]
        public static global::Rentevia.Code.Language.Lua.LuaType Region
        {
            get
            {
                // Reads REGION; its name pairs with ENDREGION, but the two are read independently.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("REGION.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='REPEAT']"
        [Register("REPEAT")]
        public static global::Rentevia.Code.Language.Lua.LuaType Repeat
        {
            get
            {
                // Reads REPEAT; UNTIL below is another independent constant.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("REPEAT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='RETURN']"
        [Register("RETURN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Return
        {
            get
            {
                // Reads RETURN; Return is a legal C# property name because only lower-case return
                // is reserved.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("RETURN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='RPAREN']"
        [Register("RPAREN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Rparen
        {
            get
            {
                // Reads RPAREN, the counterpart of LPAREN.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("RPAREN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='SEMI']"
        [Register("SEMI")]
        public static global::Rentevia.Code.Language.Lua.LuaType Semi
        {
            get
            {
                // Reads SEMI; GetObject consumes the local reference from the read before the
                // getter returns.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("SEMI.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='SHEBANG']"
        [Register("SHEBANG")]
        public static global::Rentevia.Code.Language.Lua.LuaType Shebang
        {
            get
            {
                // Reads SHEBANG; SHEBANG_CONTENT below is a different field whose key starts the
                // same way, so only the full key tells them apart.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("SHEBANG.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='SHEBANG_CONTENT']"
        [Register("SHEBANG_CONTENT")]
        public static global::Rentevia.Code.Language.Lua.LuaType ShebangContent
        {
            get
            {
                // Reads SHEBANG_CONTENT; the C# name joins the two parts as ShebangContent.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("SHEBANG_CONTENT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='SHORT_COMMENT']"
        [Register("SHORT_COMMENT")]
        public static global::Rentevia.Code.Language.Lua.LuaType ShortComment
        {
            get
            {
                // Reads SHORT_COMMENT, separate from BLOCK_COMMENT and DOC_COMMENT, each with its
                // own Java field.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("SHORT_COMMENT.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='STRING']"
        [Register("STRING")]
        public static global::Rentevia.Code.Language.Lua.LuaType String
        {
            get
            {
                // Reads STRING; in expressions inside LuaType an unqualified String, as in
                // String.Empty, binds to this property, so code here writes string or
                // System.String for the text type.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("STRING.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='SWITCH']"
        [Register("SWITCH")]
        public static global::Rentevia.Code.Language.Lua.LuaType Switch
        {
            get
            {
                // Reads SWITCH; like BIT_RTRT it is read at run time and so cannot be a constant
                // case label.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("SWITCH.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='THEN']"
        [Register("THEN")]
        public static global::Rentevia.Code.Language.Lua.LuaType Then
        {
            get
            {
                // Reads THEN with the same static-field read; the managed side does no checking of
                // its own.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("THEN.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='TRUE']"
        [Register("TRUE")]
        public static global::Rentevia.Code.Language.Lua.LuaType True
        {
            get
            {
                // Reads TRUE; like False it is a LuaType, not a bool, so it cannot replace the C#
                // literal true.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("TRUE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='UNTIL']"
        [Register("UNTIL")]
        public static global::Rentevia.Code.Language.Lua.LuaType Until
        {
            get
            {
                // Reads UNTIL, independent of REPEAT above.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("UNTIL.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='WHILE']"
        [Register("WHILE")]
        public static global::Rentevia.Code.Language.Lua.LuaType While
        {
            get
            {
                // Reads WHILE; as with the other keyword-like names, the capital letter keeps it
                // clear of the C# keyword.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("WHILE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        // Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/field[@name='WHITE_SPACE']"
        [Register("WHITE_SPACE")]
        public static global::Rentevia.Code.Language.Lua.LuaType WhiteSpace
        {
            get
            {
                // Reads WHITE_SPACE; ValueOf("WHITE_SPACE") returns this same constant.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(_members.StaticFields.GetObjectValue("WHITE_SPACE.Lrentevia/code/language/lua/LuaType;").Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

        /// <summary>
        /// Hides the base Java.Lang.Enum class_ref so code in this assembly gets this enum's own
        /// JNI class handle from _members.
        /// </summary>
        internal static new IntPtr class_ref
        {
            get
            {
                return _members.JniPeerType.PeerReference.Handle;
            }
        }

        /// <summary>
        /// The one member table for this Java enum; every field and method key in this type is
        /// resolved against it, and it caches field and method IDs after their first lookup.
        /// </summary>
        static readonly JniPeerMembers _members = new XAPeerMembers("rentevia/code/language/lua/LuaType", typeof(LuaType));
        /// <summary>
        /// Gives the same table to the Java.Lang.Object base, so calls made through the base
        /// resolve against this enum class.
        /// </summary>
        [global::System.Diagnostics.DebuggerBrowsableAttribute(global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public override global::Java.Interop.JniPeerMembers JniPeerMembers
        {
            get { return _members; }
        }

        /// <summary>
        /// Returns the same handle as class_ref, so the base machinery sees this enum class and not
        /// Java.Lang.Enum.
        /// </summary>
        [global::System.Diagnostics.DebuggerBrowsableAttribute(global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        protected override IntPtr ThresholdClass
        {
            get { return _members.JniPeerType.PeerReference.Handle; }
        }

        /// <summary>
        /// Gives the managed type recorded in _members, LuaType, alongside the class handle above.
        /// </summary>
        [global::System.Diagnostics.DebuggerBrowsableAttribute(global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        protected override global::System.Type ThresholdType
        {
            get { return _members.ManagedPeerType; }
        }

        /// <summary>
        /// The only constructor, used by GetObject to wrap a Java constant; it is internal and the
        /// class is sealed, so code outside this assembly cannot create a LuaType directly.
        /// </summary>
        internal LuaType(IntPtr javaReference, JniHandleOwnership transfer) : base(javaReference, transfer)
        {
        }

        // Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/method[@name='valueOf' and count(parameter)=1 and parameter[1][@type='java.lang.String']]"
        [Register("valueOf", "(Ljava/lang/String;)Lrentevia/code/language/lua/LuaType;", "")]
        public static unsafe global::Rentevia.Code.Language.Lua.LuaType ValueOf(string name)
        {
            // NewString copies name into a new Java string and returns a local reference that this
            // method owns until the finally block deletes it.
            IntPtr native_name = JNIEnv.NewString(name);
            // The try makes sure the string reference is freed even when the Java call throws, as
            // it does for a name with no matching constant.
            try
            {
                // One argument slot on the stack, holding only the string handle, so the call
                // allocates nothing on the managed heap for its arguments.
                JniArgumentValue* __args = stackalloc JniArgumentValue[1];
                __args[0] = new JniArgumentValue(native_name);
                // Calls the Java static valueOf, which matches the whole name case-sensitively;
                // ValueOf("COMMA") returns the same constant as Comma, while an unknown name makes
                // the Java side throw.
                var __rm = _members.StaticMethods.InvokeObjectMethod("valueOf.(Ljava/lang/String;)Lrentevia/code/language/lua/LuaType;", __args);
                // The returned local reference goes to GetObject with TransferLocalRef, so only
                // the string reference is left for the finally block.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Lua.LuaType>(__rm.Handle, JniHandleOwnership.TransferLocalRef);
            }
            finally
            {
                // Runs only after valueOf and GetObject finish, so the Java string stays valid for
                // the whole call.
                JNIEnv.DeleteLocalRef(native_name);
            }
        }

        // Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.lua']/class[@name='LuaType']/method[@name='values' and count(parameter)=0]"
        [Register("values", "()[Lrentevia/code/language/lua/LuaType;", "")]
        public static unsafe global::Rentevia.Code.Language.Lua.LuaType[] Values()
        {
            // Calls the Java static values, which returns a new array of the constants in Java
            // declaration order; GetArray copies it into a LuaType[] and releases the Java array
            // reference, so changing the returned C# array does not affect the enum.
            return (global::Rentevia.Code.Language.Lua.LuaType[]) JNIEnv.GetArray(_members.StaticMethods.InvokeObjectMethod("values.()[Lrentevia/code/language/lua/LuaType;", null).Handle, JniHandleOwnership.TransferLocalRef, typeof(global::Rentevia.Code.Language.Lua.LuaType));
        }

    }
}
