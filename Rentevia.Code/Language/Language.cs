using System;
using Android.Runtime;
using Java.Interop;

namespace Rentevia.Code.Language
{
    /// <summary>
    /// Jni information for `rentevia/code/language/Language`.&lt;br&gt;
    /// Language detector class.
    /// </summary>
    /// <java-name>
    /// rentevia/code/language/Language
    /// </java-name>
    [global::Android.Runtime.Register("rentevia/code/language/Language", DoNotGenerateAcw = true)]
    public abstract class Language : global::Java.Lang.Object
    {
        /// <summary>
        /// Backspace character.
        /// </summary>
        /// <java-name>
        /// BACKSPACE
        /// </java-name>
        [global::Android.Runtime.Register("BACKSPACE")]
        public const char Backspace = (char)8;

        /// <summary>
        /// End of file character.
        /// </summary>
        /// <java-name>
        /// EOF
        /// </java-name>
        [global::Android.Runtime.Register("EOF")]
        public const char Eof = (char)65535;

        /// <summary>
        /// Glyph text for new line character.
        /// </summary>
        /// <java-name>
        /// GLYPH_NEWLINE
        /// </java-name>
        [global::Android.Runtime.Register("GLYPH_NEWLINE")]
        public const string GlyphNewline = "↵";

        /// <summary>
        /// Glyph text for space character.
        /// </summary>
        /// <java-name>
        /// GLYPH_SPACE
        /// </java-name>
        [global::Android.Runtime.Register("GLYPH_SPACE")]
        public const string GlyphSpace = "·";

        /// <summary>
        /// Glyph text for tabulation character.
        /// </summary>
        /// <java-name>
        /// GLYPH_TAB
        /// </java-name>
        [global::Android.Runtime.Register("GLYPH_TAB")]
        public const string GlyphTab = "»";

        /// <summary>
        /// New line character.
        /// </summary>
        /// <java-name>
        /// NEWLINE
        /// </java-name>
        [global::Android.Runtime.Register("NEWLINE")]
        public const char Newline = (char)10;

        /// <summary>
        /// Empty character.
        /// </summary>
        /// <java-name>
        /// NULL_CHAR
        /// </java-name>
        [global::Android.Runtime.Register("NULL_CHAR")]
        public const char NullChar = (char)0;

        /// <summary>
        /// Tabulation character.
        /// </summary>
        /// <java-name>
        /// TAB
        /// </java-name>
        [global::Android.Runtime.Register("TAB")]
        public const char Tab = (char)9;

        /// <summary>
        /// There is one cached delegate for each method a .NET subclass may override. Each stays
        /// null until Java first registers that override.
        /// </summary>
        static Delegate? cb_getFormatter;
        static Delegate? cb_isProgLang;
        static Delegate? cb_getTokenizer;
        static Delegate? cb_addBasePackage_Ljava_lang_String_arrayLjava_lang_String_;
        static Delegate? cb_addUserWord_Ljava_lang_String_;
        static Delegate? cb_clearUserWord;
        static Delegate? cb_getBasePackage_Ljava_lang_String_;
        static Delegate? cb_getKeywords;
        static Delegate? cb_getNames;
        static Delegate? cb_getUserWord;
        static Delegate? cb_isDelimiterA_C;
        static Delegate? cb_isDelimiterB_C;
        static Delegate? cb_isEscapeChar_C;
        static Delegate? cb_isLineAStart_C;
        static Delegate? cb_isLineBStart_C;
        static Delegate? cb_isLineStart_CC;
        static Delegate? cb_isMultilineEndDelimiter_CC;
        static Delegate? cb_isMultilineStartDelimiter_CC;
        static Delegate? cb_isSentenceTerminator_C;
        static Delegate? cb_isWhitespace_C;
        static Delegate? cb_isWordStart_C;
        static Delegate? cb_setKeywords_arrayLjava_lang_String_;
        static Delegate? cb_setNames_arrayLjava_lang_String_;
        static Delegate? cb_setOperators_arrayC;
        static Delegate? cb_updateUserWord;
		/// <summary>
		/// Jni Type Name for <c>rentevia/code/language/Language</c>
		/// </summary>
		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("Microsoft.Naming", "CA1707:Identifiers should not contain underscores", Justification = "Generated type names are prefixed with _. A consequence of JNI identifier restrictions. Not configurable.")]
        internal static new nint class_ref {
			get {
				// This is the handle of the Java class object, held by _members for the life of
				// the process.
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

        [global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
        public override global::Java.Interop.JniPeerMembers JniPeerMembers {
            // All JNI calls on this type resolve through this table.
            get { return _members; }
        }

        [global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
        protected override nint ThresholdClass {
            get { return _members.JniPeerType.PeerReference.Handle; }
        }

        [global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Never)]
        protected override global::System.Type ThresholdType {
            // InvokeVirtual* compares the runtime type with this type. For Language itself the
            // Java method is dispatched virtually. For a .NET subclass the Language implementation
            // is called non-virtually, so a base call from an override does not loop back into
            // that same override.
            get { return _members.ManagedPeerType; }
        }

		/// <summary>
		/// This is the single lookup table for the Java class, shared by all instances. Every field
		/// and method access in this class goes through it.
		/// </summary>
		static readonly global::Java.Interop.JniPeerMembers _members = new global::Android.Runtime.XAPeerMembers ("rentevia/code/language/Language", typeof (Language));

        /// <summary>
        /// Words map.
        /// </summary>
        /// <java-name>
        /// _bases
        /// </java-name>
        [global::Android.Runtime.Register("_bases")]
		protected global::System.Collections.IDictionary Bases {
			get {
				// The field read yields a local reference that the wrapper takes over through
				// TransferLocalRef. Each get builds a fresh wrapper over whatever map the field
				// holds at that moment.
				global::Java.Interop.JniObjectReference __ret = _members.InstanceFields.GetObjectValue ("_bases.Ljava/util/HashMap;", this);
				return global::Android.Runtime.JavaDictionary.FromJniHandle (__ret.Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				// The field signature string must match the Java field type HashMap exactly, or
				// the JNI field lookup fails.
				IntPtr native_value = global::Android.Runtime.JavaDictionary.ToLocalJniHandle (value);
				try {
					_members.InstanceFields.SetValue ("_bases.Ljava/util/HashMap;", this, new JniObjectReference (native_value));
				} finally {
					// The Java field keeps its own reference after SetValue. The temporary local
					// reference is released here whether or not the store succeeded.
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}
        /// <summary>
        /// Keywords map.
        /// </summary>
        /// <java-name>
        /// _keywords
        /// </java-name>
        [global::Android.Runtime.Register("_keywords")]
		protected global::System.Collections.IDictionary Keywords {
			get {
				// This works like Bases: a new wrapper over the current keywords map on each get.
				global::Java.Interop.JniObjectReference __ret = _members.InstanceFields.GetObjectValue ("_keywords.Ljava/util/HashMap;", this);
				return global::Android.Runtime.JavaDictionary.FromJniHandle (__ret.Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				IntPtr native_value = global::Android.Runtime.JavaDictionary.ToLocalJniHandle (value);
				try {
					_members.InstanceFields.SetValue ("_keywords.Ljava/util/HashMap;", this, new JniObjectReference (native_value));
				} finally {
					// This works like Bases: the temporary local reference is dropped once the
					// field holds the map.
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}
        /// <summary>
        /// Names map.
        /// </summary>
        /// <java-name>
        /// _names
        /// </java-name>
        [global::Android.Runtime.Register("_names")]
		protected global::System.Collections.IDictionary Names {
			get {
				// This works like Bases: a new wrapper over the current names map on each get.
				global::Java.Interop.JniObjectReference __ret = _members.InstanceFields.GetObjectValue ("_names.Ljava/util/HashMap;", this);
				return global::Android.Runtime.JavaDictionary.FromJniHandle (__ret.Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				IntPtr native_value = global::Android.Runtime.JavaDictionary.ToLocalJniHandle (value);
				try {
					_members.InstanceFields.SetValue ("_names.Ljava/util/HashMap;", this, new JniObjectReference (native_value));
				} finally {
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}
        /// <summary>
        /// Operators map.
        /// </summary>
        /// <java-name>
        /// _operators
        /// </java-name>
        [global::Android.Runtime.Register("_operators")]
		protected global::System.Collections.IDictionary Operators {
			get {
				// This works like Bases: a new wrapper over the current operators map on each get.
				global::Java.Interop.JniObjectReference __ret = _members.InstanceFields.GetObjectValue ("_operators.Ljava/util/HashMap;", this);
				return global::Android.Runtime.JavaDictionary.FromJniHandle (__ret.Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				IntPtr native_value = global::Android.Runtime.JavaDictionary.ToLocalJniHandle (value);
				try {
					_members.InstanceFields.SetValue ("_operators.Ljava/util/HashMap;", this, new JniObjectReference (native_value));
				} finally {
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}
        /// <summary>
        /// Users map.
        /// </summary>
        /// <java-name>
        /// _users
        /// </java-name>
        [global::Android.Runtime.Register("_users")]
		protected global::System.Collections.IDictionary Users {
			get {
				// This works like Bases: a new wrapper over the current user-words map on each
				// get.
				global::Java.Interop.JniObjectReference __ret = _members.InstanceFields.GetObjectValue ("_users.Ljava/util/HashMap;", this);
				return global::Android.Runtime.JavaDictionary.FromJniHandle (__ret.Handle, JniHandleOwnership.TransferLocalRef);
			}
			set {
				IntPtr native_value = global::Android.Runtime.JavaDictionary.ToLocalJniHandle (value);
				try {
					_members.InstanceFields.SetValue ("_users.Ljava/util/HashMap;", this, new JniObjectReference (native_value));
				} finally {
					JNIEnv.DeleteLocalRef (native_value);
				}
			}
		}

        /// <summary>
        /// This is used when wrapping an existing Java object. transfer says whether this wrapper
        /// takes over the given reference.
        /// </summary>
        protected Language (global::System.IntPtr javaReference, global::Android.Runtime.JniHandleOwnership transfer) : base (javaReference, transfer)
        {
        }

        // Metadata.xml XPath constructor reference: path="/package[@name='rentevia.code.language']/class[@name='Language']/constructor[@name='Language' and count(parameter)=0]"
        [global::Android.Runtime.Register (".ctor", "()V", "")]
        public unsafe Language () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
        {
            // When Java creates the object first and this type is activated for it, the handle is
            // already set before this body runs. Returning here stops a second Java instance from
            // being created for the same peer.
            if (Handle != IntPtr.Zero)
                return;

            // GetType() is passed rather than typeof(Language) so that a .NET subclass gets an
            // instance of its own registered Java class, whose methods route back to its
            // overrides.
            global::Java.Interop.JniObjectReference __result = _members.InstanceMethods.StartCreateInstance ("()V", GetType (), null);
            // The handle must be bound before FinishCreateInstance runs the Java constructor. Any
            // virtual call that constructor makes back into .NET needs this peer already tied to
            // the new object.
            SetHandle (__result.Handle, JniHandleOwnership.TransferLocalRef);
            _members.InstanceMethods.FinishCreateInstance ("()V", this, null);
        }

        private static Delegate GetGetFormatterHandler ()
        {
            // The delegate is built once and held in a static field. The function pointer handed
            // to Java for this native method must stay valid for as long as Java may call it.
            if (cb_getFormatter == null)
                cb_getFormatter = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetFormatter);
            return cb_getFormatter;
        }

        static global::System.IntPtr n_GetFormatter (global::System.IntPtr jnienv, global::System.IntPtr native__this)
        {
            // native__this is borrowed from the JNI caller, hence DoNotTransfer. The formatter
            // goes back as a new local reference, which Java releases when the native call
            // returns.
            return JNIEnv.ToLocalJniHandle (global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).Formatter);
        }

		/// <summary>
		/// Language formatter.
		/// </summary>
		/// <java-name>
		/// getFormatter
		/// </java-name>
		public virtual unsafe global::Rentevia.Code.Language.DefFormatter? Formatter
		{
			// The third argument names the connector method above. Renaming GetGetFormatterHandler
			// without changing this string breaks registration of .NET overrides of Formatter.
			[global::Android.Runtime.Register ("getFormatter", "()Lrentevia/code/language/DefFormatter;", "GetGetFormatterHandler")]
			get {
				// The id is "name.signature" of the Java method. It is the key for the cached
				// method lookup, so it must change together with the Register attribute.
				const string __id = "getFormatter.()Lrentevia/code/language/DefFormatter;";
				try {
					global::Java.Interop.JniObjectReference __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
					// TransferLocalRef: the returned wrapper takes over the local reference, so it
					// must not be deleted here.
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.DefFormatter> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
				} finally {
				}
			}
		}

        private static Delegate GetIsProgLangHandler ()
        {
            if (cb_isProgLang == null)
                cb_isProgLang = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_Z) n_IsProgLang);
            return cb_isProgLang;
        }

        /// <summary>
        /// The managed bool is returned to Java as a jboolean.
        /// </summary>
        static bool n_IsProgLang (IntPtr jnienv, IntPtr native__this)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsProgLang;
        }

		/// <summary>
		/// Check if current language is programmable or not.
		/// </summary>
		/// <returns>
		/// true if current language is programmable, false if not.
		/// </returns>
		/// <java-source-info line="60">
		/// true if current language is programmable, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isProgLang
		/// </java-name>
		public virtual unsafe bool IsProgLang
		{
			[global::Android.Runtime.Register ("isProgLang", "()Z", "GetIsProgLangHandler")]
			get {
				const string __id = "isProgLang.()Z";
				try {
					// The result comes from the Java method, or from a .NET override when this is
					// a subclass instance.
					var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, null);
					return __rm;
				} finally {
				}
			}
		}

        private static Delegate GetGetTokenizerHandler ()
        {
            if (cb_getTokenizer == null)
                cb_getTokenizer = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetTokenizer);
            return cb_getTokenizer;
        }

        static global::System.IntPtr n_GetTokenizer (global::System.IntPtr jnienv, global::System.IntPtr native__this)
        {
            return JNIEnv.ToLocalJniHandle (global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).Tokenizer);
        }

		/// <summary>
		/// Language tokenizer.
		/// </summary>
		/// <java-name>
		/// getTokenizer
		/// </java-name>
		public virtual unsafe global::Rentevia.Code.Language.LexerTokenizer? Tokenizer
		{
			[global::Android.Runtime.Register ("getTokenizer", "()Lrentevia/code/language/LexerTokenizer;", "GetGetTokenizerHandler")]
			get {
				const string __id = "getTokenizer.()Lrentevia/code/language/LexerTokenizer;";
				try {
					global::Java.Interop.JniObjectReference __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.LexerTokenizer> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
				} finally {
				}
			}
		}

        private static Delegate GetAddBasePackage_Ljava_lang_String_arrayLjava_lang_String_Handler ()
        {
            if (cb_addBasePackage_Ljava_lang_String_arrayLjava_lang_String_ == null)
                cb_addBasePackage_Ljava_lang_String_arrayLjava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPLL_V) n_AddBasePackage_Ljava_lang_String_arrayLjava_lang_String_);
            return cb_addBasePackage_Ljava_lang_String_arrayLjava_lang_String_;
        }

        static void n_AddBasePackage_Ljava_lang_String_arrayLjava_lang_String_ (IntPtr jnienv, IntPtr native__this, IntPtr native_name, IntPtr native_names)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            string? name = JNIEnv.GetString (native_name, JniHandleOwnership.DoNotTransfer)!;
            // The Java array arrives as a managed copy. Element changes the override makes are not
            // seen by Java until they are copied back below.
            string[]? names = (string[]?) JNIEnv.GetArray (native_names, JniHandleOwnership.DoNotTransfer, typeof (string));
            __this.AddBasePackage (name, names);
            if (names != null) {
                // The Java caller passed its array by reference, so the managed copy is written
                // back to keep both sides in step.
                JNIEnv.CopyArray (names, native_names);
            }
        }

		/// <summary>
		/// Add a base package.
		/// </summary>
		/// <java-source-info line="869">
		/// The package name was added to keywords.&lt;br&gt;
		/// After this call &lt;code&gt;isBasePackage(String s)&lt;/code&gt; returns true with name and all names in list.
		/// </java-source-info>
		/// <java-name>
		/// addBasePackage
		/// </java-name>
		[global::Android.Runtime.Register ("addBasePackage", "(Ljava/lang/String;[Ljava/lang/String;)V", "GetAddBasePackage_Ljava_lang_String_arrayLjava_lang_String_Handler")]
		public virtual unsafe void AddBasePackage (string? name, string []? names)
		{
			const string __id = "addBasePackage.(Ljava/lang/String;[Ljava/lang/String;)V";
			IntPtr native_name = JNIEnv.NewString (name);
			// names is copied into a new Java array for the call, so Java never sees the managed
			// array itself.
			IntPtr native_names = JNIEnv.NewArray (names);
			try {
				// Arguments go in signature order: the package name at index 0 and its word list
				// at index 1.
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue (native_name);
				__args [1] = new JniArgumentValue (native_names);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_name);
				if (names != null) {
					// Copying back in finally means element changes the Java method made reach the
					// caller's array even when the call throws afterwards.
					JNIEnv.CopyArray (native_names, names);
					JNIEnv.DeleteLocalRef (native_names);
				}
				// This keeps names reachable until the copy back is done.
				global::System.GC.KeepAlive (names);
			}
		}

        private static Delegate GetAddUserWord_Ljava_lang_String_Handler ()
        {
            if (cb_addUserWord_Ljava_lang_String_ == null)
                cb_addUserWord_Ljava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_AddUserWord_Ljava_lang_String_);
            return cb_addUserWord_Ljava_lang_String_;
        }

        static void n_AddUserWord_Ljava_lang_String_ (IntPtr jnienv, IntPtr native__this, IntPtr native_name)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            // A Java null arrives as the value GetString gives for a zero handle, and the override
            // receives that value unchanged.
            string? name = JNIEnv.GetString (native_name, JniHandleOwnership.DoNotTransfer)!;
            __this.AddUserWord (name);
        }

		/// <summary>
		/// Add a user defined word.
		/// </summary>
		/// <java-source-info line="913">
		/// The word will be added to keywords.&lt;br&gt;
		/// After this call &lt;code&gt;isUserWord(String s)&lt;/code&gt; returns true with added word.
		/// </java-source-info>
		/// <java-name>
		/// addUserWord
		/// </java-name>
		[global::Android.Runtime.Register ("addUserWord", "(Ljava/lang/String;)V", "GetAddUserWord_Ljava_lang_String_Handler")]
		public virtual unsafe void AddUserWord (string? name)
		{
			const string __id = "addUserWord.(Ljava/lang/String;)V";
			// The word becomes a new Java string. Its local reference is released in finally
			// because the call holds no claim on it afterwards.
			IntPtr native_name = JNIEnv.NewString (name);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_name);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_name);
			}
		}

        private static Delegate GetClearUserWordHandler ()
        {
            if (cb_clearUserWord == null)
                cb_clearUserWord = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_ClearUserWord);
            return cb_clearUserWord;
        }

        static void n_ClearUserWord (IntPtr jnienv, IntPtr native__this)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            // The managed override runs on the thread Java called from.
            __this.ClearUserWord ();
        }

		/// <summary>
		/// Clear user words.
		/// </summary>
		/// <java-source-info line="945">
		/// After this call &lt;code&gt;isUserWord(String s)&lt;/code&gt; returns false with any parameter.
		/// </java-source-info>
		/// <java-name>
		/// clearUserWord
		/// </java-name>
		[global::Android.Runtime.Register ("clearUserWord", "()V", "GetClearUserWordHandler")]
		public virtual unsafe void ClearUserWord ()
		{
			const string __id = "clearUserWord.()V";
			try {
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
			} finally {
			}
		}

        private static Delegate GetGetBasePackage_Ljava_lang_String_Handler ()
        {
            if (cb_getBasePackage_Ljava_lang_String_ == null)
                cb_getBasePackage_Ljava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_L) n_GetBasePackage_Ljava_lang_String_);
            return cb_getBasePackage_Ljava_lang_String_;
        }

        static IntPtr n_GetBasePackage_Ljava_lang_String_ (IntPtr jnienv, IntPtr native__this, IntPtr native_name)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            string? name = JNIEnv.GetString (native_name, JniHandleOwnership.DoNotTransfer)!;
            // The managed result becomes a new Java array, and its local reference passes to the
            // Java caller.
            return JNIEnv.NewArray (__this.GetBasePackage (name));
        }

		/// <summary>
		/// Get a copy of a base package.
		/// </summary>
		/// <returns>
		/// A copy of a base package by its name or null if package not found.
		/// </returns>
		/// <java-source-info line="908">
		/// A copy of a base package by its name or null if package not found.
		/// </java-source-info>
		/// <java-name>
		/// getBasePackage
		/// </java-name>
		[global::Android.Runtime.Register ("getBasePackage", "(Ljava/lang/String;)[Ljava/lang/String;", "GetGetBasePackage_Ljava_lang_String_Handler")]
		public virtual unsafe string []? GetBasePackage (string? name)
		{
			const string __id = "getBasePackage.(Ljava/lang/String;)[Ljava/lang/String;";
			IntPtr native_name = JNIEnv.NewString (name);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_name);
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, __args);
				// TransferLocalRef: the array is copied into managed strings and the local
				// reference released. Per the Java contract, a missing package gives null.
				return (string[]?) JNIEnv.GetArray (__rm.Handle, JniHandleOwnership.TransferLocalRef, typeof (string));
			} finally {
				JNIEnv.DeleteLocalRef (native_name);
			}
		}

        private static Delegate GetGetKeywordsHandler ()
        {
            if (cb_getKeywords == null)
                cb_getKeywords = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetKeywords);
            return cb_getKeywords;
        }

        static IntPtr n_GetKeywords (IntPtr jnienv, IntPtr native__this)
        {
            // The managed keywords are copied into a new Java array owned by the caller.
            return JNIEnv.NewArray (global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).GetKeywords ());
        }

		/// <summary>
		/// Get a copy of keywords strings array.
		/// </summary>
		/// <returns>
		/// Keywords strings array.
		/// </returns>
		/// <java-source-info line="989">
		/// Base packages and additional names are not included.&lt;br&gt;
		/// User defined words are not included.
		/// </java-source-info>
		/// <java-name>
		/// getKeywords
		/// </java-name>
		[global::Android.Runtime.Register ("getKeywords", "()[Ljava/lang/String;", "GetGetKeywordsHandler")]
		public virtual unsafe string []? GetKeywords ()
		{
			const string __id = "getKeywords.()[Ljava/lang/String;";
			try {
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// The result is a managed copy, so editing it does not change the keywords held by
				// the Java object. Use SetKeywords to replace them.
				return (string[]?) JNIEnv.GetArray (__rm.Handle, JniHandleOwnership.TransferLocalRef, typeof (string));
			} finally {
			}
		}

        private static Delegate GetGetNamesHandler ()
        {
            if (cb_getNames == null)
                cb_getNames = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetNames);
            return cb_getNames;
        }

        static IntPtr n_GetNames (IntPtr jnienv, IntPtr native__this)
        {
            return JNIEnv.NewArray (global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).GetNames ());
        }

		/// <summary>
		/// Get a copy of names strings array.
		/// </summary>
		/// <returns>
		/// Names strings array.
		/// </returns>
		/// <java-source-info line="1008">
		/// Base packages and keywords are not included.&lt;br&gt;
		/// User defined words are not included.
		/// </java-source-info>
		/// <java-name>
		/// getNames
		/// </java-name>
		[global::Android.Runtime.Register ("getNames", "()[Ljava/lang/String;", "GetGetNamesHandler")]
		public virtual unsafe string []? GetNames ()
		{
			const string __id = "getNames.()[Ljava/lang/String;";
			try {
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// The result is a managed copy like GetKeywords. Use SetNames to replace the
				// names.
				return (string[]?) JNIEnv.GetArray (__rm.Handle, JniHandleOwnership.TransferLocalRef, typeof (string));
			} finally {
			}
		}

        private static Delegate GetGetUserWordHandler ()
        {
            if (cb_getUserWord == null)
                cb_getUserWord = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_L) n_GetUserWord);
            return cb_getUserWord;
        }

        static IntPtr n_GetUserWord (IntPtr jnienv, IntPtr native__this)
        {
            return JNIEnv.NewArray (global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).GetUserWord ());
        }

		/// <summary>
		/// Get a copy of user defined words strings array.
		/// </summary>
		/// <returns>
		/// User defined words strings array.
		/// </returns>
		/// <java-source-info line="1027">
		/// Base packages and names are not included.&lt;br&gt;
		/// Keywords are not included.
		/// </java-source-info>
		/// <java-name>
		/// getUserWord
		/// </java-name>
		[global::Android.Runtime.Register ("getUserWord", "()[Ljava/lang/String;", "GetGetUserWordHandler")]
		public virtual unsafe string []? GetUserWord ()
		{
			const string __id = "getUserWord.()[Ljava/lang/String;";
			try {
				var __rm = _members.InstanceMethods.InvokeVirtualObjectMethod (__id, this, null);
				// The result is a managed copy. Use AddUserWord, ClearUserWord or UpdateUserWord
				// to change the user words.
				return (string[]?) JNIEnv.GetArray (__rm.Handle, JniHandleOwnership.TransferLocalRef, typeof (string));
			} finally {
			}
		}

		[global::Android.Runtime.Register ("isBasePackage", "(Ljava/lang/String;)Z", "")]
		public unsafe bool IsBasePackage (string? s)
		{
			const string __id = "isBasePackage.(Ljava/lang/String;)Z";
			IntPtr native_s = JNIEnv.NewString (s);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_s);
				// This always runs Language's own Java implementation and never an override. The
				// C# method is not virtual and its Register attribute names no connector, so a
				// Java call to isBasePackage never reaches .NET code.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_s);
			}
		}

		[global::Android.Runtime.Register ("isBaseWord", "(Ljava/lang/String;Ljava/lang/String;)Z", "")]
		public unsafe bool IsBaseWord (string? p, string? s)
		{
			const string __id = "isBaseWord.(Ljava/lang/String;Ljava/lang/String;)Z";
			IntPtr native_p = JNIEnv.NewString (p);
			IntPtr native_s = JNIEnv.NewString (s);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue (native_p);
				__args [1] = new JniArgumentValue (native_s);
				// This follows the same non-virtual rule as IsBasePackage. Argument p goes first
				// and s second, matching the signature order.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_p);
				JNIEnv.DeleteLocalRef (native_s);
			}
		}

        private static Delegate GetIsDelimiterA_CHandler ()
        {
            if (cb_isDelimiterA_C == null)
                cb_isDelimiterA_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsDelimiterA_C);
            return cb_isDelimiterA_C;
        }

        /// <summary>
        /// Java char and .NET char are both 16-bit UTF-16 units, so c passes unconverted. A
        /// character above U+FFFF can only be seen as one of its two surrogate halves.
        /// </summary>
        static bool n_IsDelimiterA_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsDelimiterA (c);
        }

		/// <summary>
		/// Check if current character is "A" type delimiter or not.
		/// </summary>
		/// <returns>
		/// true if current character is "A" type delimiter, false if not.
		/// </returns>
		/// <java-source-info line="1176">
		/// true if current character is "A" type delimiter, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isDelimiterA
		/// </java-name>
		[global::Android.Runtime.Register ("isDelimiterA", "(C)Z", "GetIsDelimiterA_CHandler")]
		public virtual unsafe bool IsDelimiterA (char c)
		{
			const string __id = "isDelimiterA.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				// The char is passed by value, with no local reference to release.
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsDelimiterB_CHandler ()
        {
            if (cb_isDelimiterB_C == null)
                cb_isDelimiterB_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsDelimiterB_C);
            return cb_isDelimiterB_C;
        }

        static bool n_IsDelimiterB_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsDelimiterB (c);
        }

		/// <summary>
		/// Check if current character is "B" type delimiter or not.
		/// </summary>
		/// <returns>
		/// true if current character is "B" type delimiter, false if not.
		/// </returns>
		/// <java-source-info line="1185">
		/// true if current character is "B" type delimiter, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isDelimiterB
		/// </java-name>
		[global::Android.Runtime.Register ("isDelimiterB", "(C)Z", "GetIsDelimiterB_CHandler")]
		public virtual unsafe bool IsDelimiterB (char c)
		{
			const string __id = "isDelimiterB.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsEscapeChar_CHandler ()
        {
            if (cb_isEscapeChar_C == null)
                cb_isEscapeChar_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsEscapeChar_C);
            return cb_isEscapeChar_C;
        }

        static bool n_IsEscapeChar_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsEscapeChar (c);
        }

		/// <summary>
		/// Check if current character is "escape" character or not.
		/// </summary>
		/// <returns>
		/// true if current character is "escape" character, false if not.
		/// </returns>
		/// <java-source-info line="1194">
		/// true if current character is "escape" character, false if not
		/// </java-source-info>
		/// <java-name>
		/// isEscapeChar
		/// </java-name>
		[global::Android.Runtime.Register ("isEscapeChar", "(C)Z", "GetIsEscapeChar_CHandler")]
		public virtual unsafe bool IsEscapeChar (char c)
		{
			const string __id = "isEscapeChar.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

		[global::Android.Runtime.Register ("isKeyword", "(Ljava/lang/String;)Z", "")]
		public unsafe bool IsKeyword (string? s)
		{
			const string __id = "isKeyword.(Ljava/lang/String;)Z";
			IntPtr native_s = JNIEnv.NewString (s);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_s);
				// This is non-virtual and has no connector, so keyword lookup cannot be replaced
				// from .NET.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_s);
			}
		}

        private static Delegate GetIsLineAStart_CHandler ()
        {
            if (cb_isLineAStart_C == null)
                cb_isLineAStart_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsLineAStart_C);
            return cb_isLineAStart_C;
        }

        static bool n_IsLineAStart_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsLineAStart (c);
        }

		/// <summary>
		/// Check if current character is "A" type line starter or not.
		/// </summary>
		/// <returns>
		/// true if current character is "A" type line starter, false if not.
		/// </returns>
		/// <java-source-info line="1203">
		/// true if current character is "A" type line starter, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isLineAStart
		/// </java-name>
		[global::Android.Runtime.Register ("isLineAStart", "(C)Z", "GetIsLineAStart_CHandler")]
		public virtual unsafe bool IsLineAStart (char c)
		{
			const string __id = "isLineAStart.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsLineBStart_CHandler ()
        {
            if (cb_isLineBStart_C == null)
                cb_isLineBStart_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsLineBStart_C);
            return cb_isLineBStart_C;
        }

        static bool n_IsLineBStart_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsLineBStart (c);
        }

		/// <summary>
		/// Check if current character is "B" type line starter or not.
		/// </summary>
		/// <returns>
		/// true if current character is "B" type line starter, false if not.
		/// </returns>
		/// <java-source-info line="1212">
		/// true if current character is "B" type line starter, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isLineBStart
		/// </java-name>
		[global::Android.Runtime.Register ("isLineBStart", "(C)Z", "GetIsLineBStart_CHandler")]
		public virtual unsafe bool IsLineBStart (char c)
		{
			const string __id = "isLineBStart.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsLineStart_CCHandler ()
        {
            if (cb_isLineStart_CC == null)
                cb_isLineStart_CC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPCC_Z) n_IsLineStart_CC);
            return cb_isLineStart_CC;
        }

        /// <summary>
        /// c0 is the first character of the pair and c1 the one after it. Overrides must keep that
        /// order to match the Java caller.
        /// </summary>
        static bool n_IsLineStart_CC (IntPtr jnienv, IntPtr native__this, char c0, char c1)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsLineStart (c0, c1);
        }

		/// <summary>
		/// Check if current character&lt;br&gt;
		/// pair is "line" type starter or not.
		/// </summary>
		/// <returns>
		/// true if current character pair is "line" type starter, false if not.
		/// </returns>
		/// <java-source-info line="1221">
		/// true if current character pair is "line" type starter, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isLineStart
		/// </java-name>
		[global::Android.Runtime.Register ("isLineStart", "(CC)Z", "GetIsLineStart_CCHandler")]
		public virtual unsafe bool IsLineStart (char c0, char c1)
		{
			const string __id = "isLineStart.(CC)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				// The pair order matches isLineStart(CC): c0 at index 0 and c1 at index 1.
				__args [0] = new JniArgumentValue (c0);
				__args [1] = new JniArgumentValue (c1);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsMultilineEndDelimiter_CCHandler ()
        {
            if (cb_isMultilineEndDelimiter_CC == null)
                cb_isMultilineEndDelimiter_CC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPCC_Z) n_IsMultilineEndDelimiter_CC);
            return cb_isMultilineEndDelimiter_CC;
        }

        static bool n_IsMultilineEndDelimiter_CC (IntPtr jnienv, IntPtr native__this, char c0, char c1)
        {
            // The pair order is the same as for IsLineStart: c0 first and c1 second.
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsMultilineEndDelimiter (c0, c1);
        }

		/// <summary>
		/// Check if current character&lt;br&gt;
		/// pair is closing multiline comments or not.
		/// </summary>
		/// <returns>
		/// true if current character&lt;br&gt;
		/// pair is closing multiline comments, false if not.
		/// </returns>
		/// <java-source-info line="1231">
		/// true if current character&lt;br&gt;
		/// pair is closing multiline comments, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isMultilineEndDelimiter
		/// </java-name>
		[global::Android.Runtime.Register ("isMultilineEndDelimiter", "(CC)Z", "GetIsMultilineEndDelimiter_CCHandler")]
		public virtual unsafe bool IsMultilineEndDelimiter (char c0, char c1)
		{
			const string __id = "isMultilineEndDelimiter.(CC)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue (c0);
				__args [1] = new JniArgumentValue (c1);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsMultilineStartDelimiter_CCHandler ()
        {
            if (cb_isMultilineStartDelimiter_CC == null)
                cb_isMultilineStartDelimiter_CC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPCC_Z) n_IsMultilineStartDelimiter_CC);
            return cb_isMultilineStartDelimiter_CC;
        }

        static bool n_IsMultilineStartDelimiter_CC (IntPtr jnienv, IntPtr native__this, char c0, char c1)
        {
            // The pair order is the same as for IsLineStart: c0 first and c1 second.
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsMultilineStartDelimiter (c0, c1);
        }

		/// <summary>
		/// Check if current character&lt;br&gt;
		/// pair is opening multiline comments or not.
		/// </summary>
		/// <returns>
		/// true if current character&lt;br&gt;
		/// pair is opening multiline comments, false if not.
		/// </returns>
		/// <java-source-info line="1240">
		/// true if current character&lt;br&gt;
		/// pair is opening multiline comments, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isMultilineStartDelimiter
		/// </java-name>
		[global::Android.Runtime.Register ("isMultilineStartDelimiter", "(CC)Z", "GetIsMultilineStartDelimiter_CCHandler")]
		public virtual unsafe bool IsMultilineStartDelimiter (char c0, char c1)
		{
			const string __id = "isMultilineStartDelimiter.(CC)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue (c0);
				__args [1] = new JniArgumentValue (c1);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

		[global::Android.Runtime.Register ("isName", "(Ljava/lang/String;)Z", "")]
		public unsafe bool IsName (string? s)
		{
			const string __id = "isName.(Ljava/lang/String;)Z";
			IntPtr native_s = JNIEnv.NewString (s);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_s);
				// This is non-virtual like IsKeyword, so the Java name lookup always runs
				// unchanged.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_s);
			}
		}

		[global::Android.Runtime.Register ("isOperator", "(C)Z", "")]
		public unsafe bool IsOperator (char c)
		{
			const string __id = "isOperator.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				// This is non-virtual like IsKeyword. The operator test always uses the Java table
				// filled by SetOperators.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
			} finally {
			}
		}

        private static Delegate GetIsSentenceTerminator_CHandler ()
        {
            if (cb_isSentenceTerminator_C == null)
                cb_isSentenceTerminator_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsSentenceTerminator_C);
            return cb_isSentenceTerminator_C;
        }

        static bool n_IsSentenceTerminator_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsSentenceTerminator (c);
        }

		/// <summary>
		/// Check if current character&lt;br&gt;
		/// indicates end of a sentence or not.
		/// </summary>
		/// <returns>
		/// true if current character&lt;br&gt;
		/// indicates end of a sentence, false if not.
		/// </returns>
		/// <java-source-info line="1258">
		/// true if current character&lt;br&gt;
		/// indicates end of a sentence, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isSentenceTerminator
		/// </java-name>
		[global::Android.Runtime.Register ("isSentenceTerminator", "(C)Z", "GetIsSentenceTerminator_CHandler")]
		public virtual unsafe bool IsSentenceTerminator (char c)
		{
			const string __id = "isSentenceTerminator.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

		[global::Android.Runtime.Register ("isUserWord", "(Ljava/lang/String;)Z", "")]
		public unsafe bool IsUserWord (string? s)
		{
			const string __id = "isUserWord.(Ljava/lang/String;)Z";
			IntPtr native_s = JNIEnv.NewString (s);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_s);
				// This is non-virtual. Per the Java contract, the result reflects AddUserWord,
				// ClearUserWord and UpdateUserWord.
				return _members.InstanceMethods.InvokeNonvirtualBooleanMethod (__id, this, __args);
			} finally {
				JNIEnv.DeleteLocalRef (native_s);
			}
		}

        private static Delegate GetIsWhitespace_CHandler ()
        {
            if (cb_isWhitespace_C == null)
                cb_isWhitespace_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsWhitespace_C);
            return cb_isWhitespace_C;
        }

        static bool n_IsWhitespace_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsWhitespace (c);
        }

		/// <summary>
		/// Check if current character&lt;br&gt;
		/// is whitespace or not.
		/// </summary>
		/// <returns>
		/// true if current character&lt;br&gt;
		/// is whitespace, false if not.
		/// </returns>
		/// <java-source-info line="1276">
		/// true if current character&lt;br&gt;
		/// is whitespace, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isWhitespace
		/// </java-name>
		[global::Android.Runtime.Register ("isWhitespace", "(C)Z", "GetIsWhitespace_CHandler")]
		public virtual unsafe bool IsWhitespace (char c)
		{
			const string __id = "isWhitespace.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetIsWordStart_CHandler ()
        {
            if (cb_isWordStart_C == null)
                cb_isWordStart_C = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPC_Z) n_IsWordStart_C);
            return cb_isWordStart_C;
        }

        static bool n_IsWordStart_C (IntPtr jnienv, IntPtr native__this, char c)
        {
            return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer).IsWordStart (c);
        }

		/// <summary>
		/// Check if current character&lt;br&gt;
		/// is word start or not.
		/// </summary>
		/// <returns>
		/// true if current character&lt;br&gt;
		/// is word start, false if not.
		/// </returns>
		/// <java-source-info line="1294">
		/// true if current character&lt;br&gt;
		/// is word start, false if not.
		/// </java-source-info>
		/// <java-name>
		/// isWordStart
		/// </java-name>
		[global::Android.Runtime.Register ("isWordStart", "(C)Z", "GetIsWordStart_CHandler")]
		public virtual unsafe bool IsWordStart (char c)
		{
			const string __id = "isWordStart.(C)Z";
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (c);
				var __rm = _members.InstanceMethods.InvokeVirtualBooleanMethod (__id, this, __args);
				return __rm;
			} finally {
			}
		}

        private static Delegate GetSetKeywords_arrayLjava_lang_String_Handler ()
        {
            if (cb_setKeywords_arrayLjava_lang_String_ == null)
                cb_setKeywords_arrayLjava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetKeywords_arrayLjava_lang_String_);
            return cb_setKeywords_arrayLjava_lang_String_;
        }

        static void n_SetKeywords_arrayLjava_lang_String_ (IntPtr jnienv, IntPtr native__this, IntPtr native_keywords)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            // This works like AddBasePackage: the override sees a managed copy, which is written
            // back below.
            string[]? keywords = (string[]?) JNIEnv.GetArray (native_keywords, JniHandleOwnership.DoNotTransfer, typeof (string));
            __this.SetKeywords (keywords);
            if (keywords != null) {
                // The copy back makes any edits the override makes to keywords visible to the Java
                // caller's array.
                JNIEnv.CopyArray (keywords, native_keywords);
            }
        }

		/// <summary>
		/// Set keywords.
		/// </summary>
		/// <java-source-info line="1016">
		/// Words that are equal to keywords will be marked as "WORD_KEY".
		/// </java-source-info>
		/// <java-name>
		/// setKeywords
		/// </java-name>
		[global::Android.Runtime.Register ("setKeywords", "([Ljava/lang/String;)V", "GetSetKeywords_arrayLjava_lang_String_Handler")]
		public virtual unsafe void SetKeywords (string []? keywords)
		{
			const string __id = "setKeywords.([Ljava/lang/String;)V";
			IntPtr native_keywords = JNIEnv.NewArray (keywords);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_keywords);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				if (keywords != null) {
					// Changes the Java method made to the passed array are copied into keywords,
					// even if the call threw.
					JNIEnv.CopyArray (native_keywords, keywords);
					JNIEnv.DeleteLocalRef (native_keywords);
				}
				global::System.GC.KeepAlive (keywords);
			}
		}

        private static Delegate GetSetNames_arrayLjava_lang_String_Handler ()
        {
            if (cb_setNames_arrayLjava_lang_String_ == null)
                cb_setNames_arrayLjava_lang_String_ = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetNames_arrayLjava_lang_String_);
            return cb_setNames_arrayLjava_lang_String_;
        }

        static void n_SetNames_arrayLjava_lang_String_ (IntPtr jnienv, IntPtr native__this, IntPtr native_names)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            // This works like SetKeywords: the override sees a copy, which is written back after
            // it returns.
            string[]? names = (string[]?) JNIEnv.GetArray (native_names, JniHandleOwnership.DoNotTransfer, typeof (string));
            __this.SetNames (names);
            if (names != null) {
                JNIEnv.CopyArray (names, native_names);
            }
        }

		/// <summary>
		/// Set names.
		/// </summary>
		/// <java-source-info line="1033">
		/// Words that are equal to names will be marked as "WORD_NAME".
		/// </java-source-info>
		/// <java-name>
		/// setNames
		/// </java-name>
		[global::Android.Runtime.Register ("setNames", "([Ljava/lang/String;)V", "GetSetNames_arrayLjava_lang_String_Handler")]
		public virtual unsafe void SetNames (string []? names)
		{
			const string __id = "setNames.([Ljava/lang/String;)V";
			IntPtr native_names = JNIEnv.NewArray (names);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_names);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				if (names != null) {
					// Changes the Java method made to the passed array are copied into names, even
					// if the call threw.
					JNIEnv.CopyArray (native_names, names);
					JNIEnv.DeleteLocalRef (native_names);
				}
				global::System.GC.KeepAlive (names);
			}
		}

        private static Delegate GetSetOperators_arrayCHandler ()
        {
            if (cb_setOperators_arrayC == null)
                cb_setOperators_arrayC = JNINativeWrapper.CreateDelegate ((_JniMarshal_PPL_V) n_SetOperators_arrayC);
            return cb_setOperators_arrayC;
        }

        static void n_SetOperators_arrayC (IntPtr jnienv, IntPtr native__this, IntPtr native_operators)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            // Operators are single characters. For example, '+' passes as 0x2B on both sides.
            char[]? operators = (char[]?) JNIEnv.GetArray (native_operators, JniHandleOwnership.DoNotTransfer, typeof (char));
            __this.SetOperators (operators);
            if (operators != null) {
                // The copy back makes edits the override makes to operators visible to Java.
                JNIEnv.CopyArray (operators, native_operators);
            }
        }

		/// <summary>
		/// Set operators.
		/// </summary>
		/// <java-source-info line="1050">
		/// Characters that are equal to operators will be marked as "OP".
		/// </java-source-info>
		/// <java-name>
		/// setOperators
		/// </java-name>
		[global::Android.Runtime.Register ("setOperators", "([C)V", "GetSetOperators_arrayCHandler")]
		protected virtual unsafe void SetOperators (char []? operators)
		{
			const string __id = "setOperators.([C)V";
			IntPtr native_operators = JNIEnv.NewArray (operators);
			try {
				JniArgumentValue* __args = stackalloc JniArgumentValue [1];
				__args [0] = new JniArgumentValue (native_operators);
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, __args);
			} finally {
				if (operators != null) {
					// Changes the Java method made to the passed array are copied into operators,
					// even if the call threw.
					JNIEnv.CopyArray (native_operators, operators);
					JNIEnv.DeleteLocalRef (native_operators);
				}
				global::System.GC.KeepAlive (operators);
			}
		}

        private static Delegate GetUpdateUserWordHandler ()
        {
            if (cb_updateUserWord == null)
                cb_updateUserWord = JNINativeWrapper.CreateDelegate ((_JniMarshal_PP_V) n_UpdateUserWord);
            return cb_updateUserWord;
        }

        static void n_UpdateUserWord (IntPtr jnienv, IntPtr native__this)
        {
            global::Rentevia.Code.Language.Language __this = global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Language> (jnienv, native__this, JniHandleOwnership.DoNotTransfer);
            // Java's default does nothing. A .NET override that fills the user words is reached
            // through this callback when Java calls updateUserWord.
            __this.UpdateUserWord ();
        }

		/// <summary>
		/// Update user words.
		/// </summary>
		/// <java-source-info line="960">
		/// Must be implemented by the user program.&lt;br&gt;
		/// The default it does nothing.&lt;br&gt;
		/// After this call &lt;code&gt;isUserWord(String s)&lt;/code&gt; and &lt;code&gt;getUserWord()&lt;/code&gt; return updated words.
		/// </java-source-info>
		/// <java-name>
		/// updateUserWord
		/// </java-name>
		[global::Android.Runtime.Register ("updateUserWord", "()V", "GetUpdateUserWordHandler")]
		public virtual unsafe void UpdateUserWord ()
		{
			const string __id = "updateUserWord.()V";
			try {
				// Calling this on Language itself runs the Java default. Overrides run only for
				// .NET subclasses.
				_members.InstanceMethods.InvokeVirtualVoidMethod (__id, this, null);
			} finally {
			}
		}
    }
}
