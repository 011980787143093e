/*
 * Exposes the Java class rentevia.code.view.ColorScheme and its nested Java enum Colorable to
 * managed code as JNI peer wrappers. Calls from C# to GetColor, GetTokenColor and SetColor put
 * their arguments into a stack buffer and invoke the Java method through the static _members
 * cache. Each Register attribute names a connector method. The runtime uses that connector to bind
 * a delegate when a managed subclass overrides the method, so Java calls reach the n_ callbacks
 * and from there the managed override. The Colors property reads and writes the Java object's
 * _colors field directly. Colorable exposes each Java enum constant as a static property and wraps
 * valueOf and values.
 */
using Android.Runtime;
using Java.Interop;
using System;

namespace Rentevia.Code.View
{
	/// <summary>
	/// Ties this managed type to the existing Java class with the same path. DoNotGenerateAcw tells
	/// the Android build not to emit a Java callable wrapper for this type itself, because the Java
	/// class is supplied; managed subclasses are unaffected.
	/// </summary>
	[global::Android.Runtime.Register("rentevia/code/view/ColorScheme", DoNotGenerateAcw = true)]
	public abstract class ColorScheme : global::Java.Lang.Object
	{
        /// <summary>
        /// Delegates for the three Java-to-managed callbacks. Each is built on first request by the
        /// matching Get...Handler method and then reused, and stays null until the runtime asks for
        /// that connector, which it does when registering natives for a managed subclass.
        /// </summary>
        private static Delegate? cb_getColor_Lrentevia_code_view_ColorScheme_Colorable_;
        private static Delegate? cb_getTokenColor_I;
        private static Delegate? cb_setColor_Lrentevia_code_view_ColorScheme_Colorable_I;

        /// <summary>
        /// Maps to the protected Java instance field _colors, declared as java.util.HashMap. There
        /// is no managed backing store, so every get and set crosses JNI to the live Java object.
        /// </summary>
        [Register ("_colors")]
        protected global::System.Collections.IDictionary? Colors {
            get {
                // The field read yields a local reference whose ownership passes to the dictionary
                // wrapper via TransferLocalRef, so it must not be deleted here. Changes made
                // through the returned IDictionary go to the Java map held in the field.
                return JavaDictionary.FromJniHandle (_members.InstanceFields.GetObjectValue ("_colors.Ljava/util/HashMap;", this).Handle, JniHandleOwnership.TransferLocalRef);
            }
            set {
                // Obtains a local JNI reference for the value to store in the field.
                var __v = JavaDictionary.ToLocalJniHandle (value);
                try {
                    _members.InstanceFields.SetValue ("_colors.Ljava/util/HashMap;", this, new JniObjectReference (__v));
                } finally {
                    // The Java field now holds its own reference to the map, so the local
                    // reference is released in finally, even when SetValue throws, to keep the
                    // thread's local reference table from filling up.
                    JNIEnv.DeleteLocalRef (__v);
                }
            }
        }

        /// <summary>
        /// This is the JNI class handle for rentevia/code/view/ColorScheme, resolved through
        /// _members.
        /// </summary>
        internal static IntPtr class_ref {
			// The class is resolved through _members, which keeps the reference, rather than being
			// looked up again on each access.
			get {
				return _members.JniPeerType.PeerReference.Handle;
			}
		}

		/// <summary>
		/// Points the Java.Lang.Object base machinery at this class's member cache, so inherited
		/// code that resolves fields and methods through JniPeerMembers uses the ColorScheme
		/// signatures.
		/// </summary>
		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		public override global::Java.Interop.JniPeerMembers JniPeerMembers {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members; }
		}

		/// <summary>
		/// Reports the Java class at this level of the hierarchy to the Java.Lang.Object base,
		/// which uses it together with ThresholdType when deciding how to dispatch calls on this
		/// instance.
		/// </summary>
		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override IntPtr ThresholdClass {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.JniPeerType.PeerReference.Handle; }
		}

		/// <summary>
		/// The managed type paired with ThresholdClass. It comes from _members, so it is
		/// ColorScheme here and differs in subclasses that override it with their own cache.
		/// </summary>
		[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
		[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
		protected override global::System.Type ThresholdType {
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
			get { return _members.ManagedPeerType; }
		}

		/// <summary>
		/// Used by the runtime to wrap a Java object that already exists; transfer says whether
		/// this wrapper takes over the given reference or only borrows it.
		/// </summary>
		protected ColorScheme (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

		/// <summary>
		/// Caches the Java class and the field and method IDs looked up by the signature strings
		/// used in this class. Each string must match the Java declaration exactly, or the lookup
		/// fails when that member is first used.
		/// </summary>
		static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/ColorScheme", typeof (ColorScheme));

		// Metadata.xml XPath constructor reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme']/constructor[@name='ColorScheme' and count(parameter)=0]"
		[Register (".ctor", "()V", "")]
		public unsafe ColorScheme () : base (IntPtr.Zero, JniHandleOwnership.DoNotTransfer)
		{
			// A non-zero handle here means the Java object was created first and this managed
			// instance is being attached to it, so creating a second Java object must be skipped.
			if (Handle != IntPtr.Zero)
				return;

			// Passing GetType() makes a managed subclass get an instance of its own Java class
			// rather than of ColorScheme.
			var __o = _members.InstanceMethods.StartCreateInstance ("()V", GetType (), null);
			// The handle is bound to this instance between the two creation steps. If the Java
			// constructor calls overridden methods, the runtime then already finds this managed
			// peer.
			SetHandle (__o.Handle, JniHandleOwnership.TransferLocalRef);
			// Completes construction with the no-argument Java constructor, so null is passed for
			// the argument buffer.
			_members.InstanceMethods.FinishCreateInstance ("()V", this, null);
		}

#pragma warning disable CS0169
		/// <summary>
		/// Connector named in GetColor's Register attribute. The runtime calls it to obtain the
		/// delegate it binds to the Java native method when a managed subclass overrides GetColor.
		/// </summary>
		static Delegate GetGetColor_Lrentevia_code_view_ColorScheme_Colorable_Handler ()
		{
            // Built once on first request and reused. CreateDelegate wraps the callback so that a
            // managed exception thrown inside it is passed on to Java rather than escaping across
            // the JNI boundary.
            if (cb_getColor_Lrentevia_code_view_ColorScheme_Colorable_ == null)
                cb_getColor_Lrentevia_code_view_ColorScheme_Colorable_ = JNINativeWrapper.CreateDelegate((_JniMarshal_PPL_I)n_GetColor_Lrentevia_code_view_ColorScheme_Colorable_);
			return cb_getColor_Lrentevia_code_view_ColorScheme_Colorable_;


		}

        /// <summary>
        /// Entry point for Java calls to getColor. It recovers the managed peer and the argument
        /// from raw JNI handles, then calls the virtual GetColor so that any managed override runs.
        /// </summary>
        private static int n_GetColor_Lrentevia_code_view_ColorScheme_Colorable_(IntPtr jnienv, IntPtr native__this, IntPtr native_colorable)
        {
            // DoNotTransfer is used because the handle is only borrowed for the call. The peer is
            // expected to exist, hence the null-forgiving operator.
            var __this = global::Java.Lang.Object.GetObject<ColorScheme>(jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
            // A null Java argument arrives as a zero handle and yields a null colorable, which
            // GetColor accepts.
            var colorable = global::Java.Lang.Object.GetObject<Rentevia.Code.View.ColorScheme.Colorable>(native_colorable, JniHandleOwnership.DoNotTransfer);
            return __this.GetColor(colorable);
        }
#pragma warning restore CS0169



        /// <summary>
        /// Connector for getTokenColor. It works like the getColor connector, with a delegate type
        /// matching an int argument and an int result.
        /// </summary>
        static Delegate GetGetTokenColor_IHandler ()
		{
            if (cb_getTokenColor_I == null)
                cb_getTokenColor_I = JNINativeWrapper.CreateDelegate((_JniMarshal_PPI_I)n_GetTokenColor_I);
			return cb_getTokenColor_I;


		}

        /// <summary>
        /// The int token type crosses JNI unchanged, so only the receiver needs converting before
        /// dispatch to the virtual GetTokenColor.
        /// </summary>
        private static int n_GetTokenColor_I(IntPtr jnienv, IntPtr native__this, int tokenType)
        {
            var __this = global::Java.Lang.Object.GetObject<ColorScheme>(jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
            return __this.GetTokenColor(tokenType);
        }


		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme']/method[@name='getColor' and count(parameter)=1 and parameter[1][@type='rentevia.code.view.ColorScheme.Colorable']]"
		[Register ("getColor", "(Lrentevia/code/view/ColorScheme$Colorable;)I", "GetGetColor_Lrentevia_code_view_ColorScheme_Colorable_Handler")]
		public virtual unsafe int GetColor (global::Rentevia.Code.View.ColorScheme.Colorable? colorable)
		{
			// The try/finally covers the call so colorable stays reachable even if the Java method
			// throws.
			try {
				// A one-slot argument buffer on the stack avoids a heap allocation per call; this
				// is why the method is unsafe.
				var __args = stackalloc JniArgumentValue [1];
				// A null colorable is sent as a zero handle, which Java sees as null; otherwise
				// the enum constant's Java reference is passed as it is.
				__args [0] = new JniArgumentValue ((colorable == null) ? IntPtr.Zero : ((global::Java.Lang.Object) colorable).Handle);
				// Looks up the method ID by this signature. When the instance's managed type is a
				// subclass, the call is made non-virtually, so base.GetColor from a managed
				// override reaches the Java code instead of dispatching back to the override.
				return _members.InstanceMethods.InvokeVirtualInt32Method ("getColor.(Lrentevia/code/view/ColorScheme$Colorable;)I", this, __args);
			} finally {
				// Keeps the wrapper alive until the call returns, so its finalizer cannot release
				// the Java reference whose raw handle was passed above.
				global::System.GC.KeepAlive (colorable);
			}
		}


		// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme']/method[@name='getTokenColor' and count(parameter)=1 and parameter[1][@type='int']]"
		[Register ("getTokenColor", "(I)I", "GetGetTokenColor_IHandler")]
		public virtual unsafe int GetTokenColor (int tokenType)
		{
			// No try/finally or KeepAlive is needed here because the only argument is a primitive
			// int.
			var __args = stackalloc JniArgumentValue [1];
			__args [0] = new JniArgumentValue (tokenType);
			return _members.InstanceMethods.InvokeVirtualInt32Method ("getTokenColor.(I)I", this, __args);
		}

#pragma warning disable CS0169
		/// <summary>
		/// Connector for setColor, used in the same way as the getter connectors.
		/// </summary>
		static Delegate GetSetColor_Lrentevia_code_view_ColorScheme_Colorable_IHandler ()
		{
            if (cb_setColor_Lrentevia_code_view_ColorScheme_Colorable_I == null)
                cb_setColor_Lrentevia_code_view_ColorScheme_Colorable_I = JNINativeWrapper.CreateDelegate((_JniMarshal_PPLI_V)n_SetColor_Lrentevia_code_view_ColorScheme_Colorable_I);
			return cb_setColor_Lrentevia_code_view_ColorScheme_Colorable_I;


		}

        /// <summary>
        /// Callback for Java calls to setColor. The color int passes through unchanged, and the
        /// void result needs no marshalling back.
        /// </summary>
        private static void n_SetColor_Lrentevia_code_view_ColorScheme_Colorable_I(IntPtr jnienv, IntPtr native__this, IntPtr native_colorable, int color)
        {
            var __this = global::Java.Lang.Object.GetObject<ColorScheme>(jnienv, native__this, JniHandleOwnership.DoNotTransfer)!;
            var colorable = global::Java.Lang.Object.GetObject<Rentevia.Code.View.ColorScheme.Colorable>(native_colorable, JniHandleOwnership.DoNotTransfer);
            __this.SetColor(colorable, color);
        }
#pragma warning restore CS0169

        // Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme']/method[@name='setColor' and count(parameter)=2 and parameter[1][@type='rentevia.code.view.ColorScheme.Colorable'] and parameter[2][@type='int']]"
        [Register ("setColor", "(Lrentevia/code/view/ColorScheme$Colorable;I)V", "GetSetColor_Lrentevia_code_view_ColorScheme_Colorable_IHandler")]
		public virtual unsafe void SetColor (global::Rentevia.Code.View.ColorScheme.Colorable? colorable, int color)
		{
			try {
				// Two slots, filled in the Java parameter order colorable then color; this order
				// must match the signature string.
				var __args = stackalloc JniArgumentValue [2];
				__args [0] = new JniArgumentValue ((colorable == null) ? IntPtr.Zero : ((global::Java.Lang.Object) colorable).Handle);
				__args [1] = new JniArgumentValue (color);
				// A void call that makes the same virtual or non-virtual choice as GetColor.
				_members.InstanceMethods.InvokeVirtualVoidMethod ("setColor.(Lrentevia/code/view/ColorScheme$Colorable;I)V", this, __args);
			} finally {
				// Only colorable needs keeping alive; color is a value.
				global::System.GC.KeepAlive (colorable);
			}
		}

		// Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']"
		[Register ("rentevia/code/view/ColorScheme$Colorable", DoNotGenerateAcw = true)]
		public sealed class Colorable : global::Java.Lang.Enum
		{

			/// <summary>
			/// Colorable has its own cache for the nested Java enum class, separate from
			/// ColorScheme's. Inside Colorable this name refers to this field, not to the outer
			/// _members.
			/// </summary>
			static readonly JniPeerMembers _members = new XAPeerMembers ("rentevia/code/view/ColorScheme$Colorable", typeof (Colorable));

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='BACKGROUND']"
			[Register ("BACKGROUND")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Background {
				get {
					// Reads the enum constant from its static Java field on every access, with no
					// managed caching. Ownership of the field's local reference passes to
					// GetObject.
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("BACKGROUND.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='CARET_BACKGROUND']"
			[Register ("CARET_BACKGROUND")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable CaretBackground {
				get {
					// Same pattern as Background; only the static field name in the signature
					// string differs, and the same holds for the properties below.
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("CARET_BACKGROUND.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='CARET_DISABLED']"
			[Register ("CARET_DISABLED")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable CaretDisabled {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("CARET_DISABLED.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='CARET_FOREGROUND']"
			[Register ("CARET_FOREGROUND")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable CaretForeground {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("CARET_FOREGROUND.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='COMMENT']"
			[Register ("COMMENT")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Comment {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("COMMENT.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='FOREGROUND']"
			[Register ("FOREGROUND")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Foreground {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("FOREGROUND.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='KEYWORD']"
			[Register ("KEYWORD")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Keyword {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("KEYWORD.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='LINE_HIGHLIGHT']"
			[Register ("LINE_HIGHLIGHT")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable LineHighlight {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("LINE_HIGHLIGHT.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='LITERAL']"
			[Register ("LITERAL")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Literal {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("LITERAL.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='NAME']"
			[Register ("NAME")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Name {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("NAME.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='NON_PRINTING_GLYPH']"
			[Register ("NON_PRINTING_GLYPH")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable NonPrintingGlyph {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("NON_PRINTING_GLYPH.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='SECONDARY']"
			[Register ("SECONDARY")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable Secondary {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("SECONDARY.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='SELECTION_BACKGROUND']"
			[Register ("SELECTION_BACKGROUND")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable SelectionBackground {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("SELECTION_BACKGROUND.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='SELECTION_FOREGROUND']"
			[Register ("SELECTION_FOREGROUND")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable SelectionForeground {
				get {
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("SELECTION_FOREGROUND.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			// Metadata.xml XPath field reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/field[@name='STRING']"
			[Register ("STRING")]
			public static global::Rentevia.Code.View.ColorScheme.Colorable String {
				get {
					// Inside Colorable the simple name String resolves to this property. Code here
					// that needs System.String must use the string keyword or the full name, as
					// ValueOf does.
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (_members.StaticFields.GetObjectValue ("STRING.Lrentevia/code/view/ColorScheme$Colorable;").Handle, JniHandleOwnership.TransferLocalRef);
				}
			}

			/// <summary>
			/// Class handle of the nested enum, taken from Colorable's own cache; new hides the
			/// inherited class_ref.
			/// </summary>
			internal static new IntPtr class_ref {
				get {
					return _members.JniPeerType.PeerReference.Handle;
				}
			}

			/// <summary>
			/// Routes inherited member lookups on Colorable instances through the enum's cache.
			/// </summary>
			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			public override global::Java.Interop.JniPeerMembers JniPeerMembers {
				[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
				[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
				get { return _members; }
			}

			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			protected override IntPtr ThresholdClass {
				[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
				[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
				get { return _members.JniPeerType.PeerReference.Handle; }
			}

			[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
			[global::System.Diagnostics.DebuggerBrowsable (global::System.Diagnostics.DebuggerBrowsableState.Never)]
			protected override global::System.Type ThresholdType {
				[global::System.Diagnostics.CodeAnalysis.SuppressMessage ("CodeQuality", "IDE0051:Remove unused private member", Justification = "<Pending>")]
				[global::System.ComponentModel.EditorBrowsable (global::System.ComponentModel.EditorBrowsableState.Advanced)]
				get { return _members.ManagedPeerType; }
			}

			/// <summary>
			/// Internal, so code outside this assembly cannot create constants. Instances come from
			/// wrapping Java references, such as those the properties above return.
			/// </summary>
			internal Colorable (IntPtr javaReference, JniHandleOwnership transfer) : base (javaReference, transfer) {}

			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/method[@name='valueOf' and count(parameter)=1 and parameter[1][@type='java.lang.String']]"
			[Register ("valueOf", "(Ljava/lang/String;)Lrentevia/code/view/ColorScheme$Colorable;", "")]
			public new static unsafe global::Rentevia.Code.View.ColorScheme.Colorable ValueOf (string? name)
			{
				// Converts name to a Java string local reference, which is freed in finally once
				// the call has returned.
				var native_name = JNIEnv.NewString (name);
				try {
					var __args = stackalloc JniArgumentValue [1];
					__args [0] = new JniArgumentValue (native_name);
					// A static call, so there is no receiver. By Java enum rules, an unknown name
					// makes valueOf throw IllegalArgumentException and a null name throws
					// NullPointerException; both reach the caller as exceptions.
					var __rm = _members.StaticMethods.InvokeObjectMethod ("valueOf.(Ljava/lang/String;)Lrentevia/code/view/ColorScheme$Colorable;", __args);
					// The result's local reference passes to the wrapper with TransferLocalRef, so
					// unlike native_name it is not deleted here.
					return global::Java.Lang.Object.GetObject<global::Rentevia.Code.View.ColorScheme.Colorable> (__rm.Handle, JniHandleOwnership.TransferLocalRef);
				} finally {
					JNIEnv.DeleteLocalRef (native_name);
				}
			}

			// Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.view']/class[@name='ColorScheme.Colorable']/method[@name='values' and count(parameter)=0]"
			[Register ("values", "()[Lrentevia/code/view/ColorScheme$Colorable;", "")]
			public new static unsafe global::Rentevia.Code.View.ColorScheme.Colorable[] Values ()
			{
				// Java's values() returns a new array in declaration order on each call.
				// JNIEnv.GetArray turns it into a managed Colorable array and takes over the
				// array's local reference.
				return (global::Rentevia.Code.View.ColorScheme.Colorable[]) JNIEnv.GetArray (_members.StaticMethods.InvokeObjectMethod ("values.()[Lrentevia/code/view/ColorScheme$Colorable;", null).Handle, JniHandleOwnership.TransferLocalRef, typeof (global::Rentevia.Code.View.ColorScheme.Colorable));
			}
		}
	}
}
