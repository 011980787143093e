/*
 * Wraps an existing Java class, marked DoNotGenerateAcw so no Java wrapper class is produced for
 * it, as a subclass of the base Language type. Instance is the only behaviour: it calls the Java
 * static getInstance through the shared member table _members and wraps the result. The other
 * members give the Java.Lang.Object base this class's handle and table, so calls resolve against
 * this class and not the base one.
 */
using Android.Runtime;
using Java.Interop;
using System;

namespace Rentevia.Code.Language.Javascript
{
    // Metadata.xml XPath class reference: path="/api/package[@name='rentevia.code.language.javascript']/class[@name='JavaScriptLanguage']"
    [global::Android.Runtime.Register("rentevia/code/language/javascript/JavaScriptLanguage", DoNotGenerateAcw = true)]
    public class JavaScriptLanguage : global::Rentevia.Code.Base.Language
    {

        /// <summary>
        /// Hides the base class_ref and returns this class's own JNI class handle, held by
        /// _members.
        /// </summary>
        internal static new IntPtr class_ref
        {
            get
            {
                return _members.JniPeerType.PeerReference.Handle;
            }
        }

        /// <summary>
        /// Every JNI lookup in this type is resolved against this table for the registered Java
        /// class.
        /// </summary>
        static readonly JniPeerMembers _members = new XAPeerMembers("rentevia/code/language/javascript/JavaScriptLanguage", typeof(JavaScriptLanguage));
        [global::System.Diagnostics.DebuggerBrowsableAttribute(global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public override global::Java.Interop.JniPeerMembers JniPeerMembers
        {
            get { return _members; }
        }

        [global::System.Diagnostics.DebuggerBrowsableAttribute(global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        protected override IntPtr ThresholdClass
        {
            get { return _members.JniPeerType.PeerReference.Handle; }
        }

        [global::System.Diagnostics.DebuggerBrowsableAttribute(global::System.Diagnostics.DebuggerBrowsableState.Never)]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        protected override global::System.Type ThresholdType
        {
            get { return _members.ManagedPeerType; }
        }

        /// <summary>
        /// The runtime uses this to wrap an existing Java object; transfer says whether the wrapper
        /// takes over the reference.
        /// </summary>
        protected JavaScriptLanguage(IntPtr javaReference, JniHandleOwnership transfer) : base(javaReference, transfer)
        {
        }

        // Metadata.xml XPath method reference: path="/api/package[@name='rentevia.code.language.javascript']/class[@name='JavaScriptLanguage']/method[@name='getInstance' and count(parameter)=0]"
        public static unsafe global::Rentevia.Code.Language.Javascript.JavaScriptLanguage Instance
        {
            [Register("getInstance", "()Lrentevia/code/language/javascript/JavaScriptLanguage;", "")]
            get
            {
                // getInstance takes no arguments, so null is passed instead of an argument array;
                // the method is found by its name plus JNI signature.
                var __rm = _members.StaticMethods.InvokeObjectMethod("getInstance.()Lrentevia/code/language/javascript/JavaScriptLanguage;", null);
                // TransferLocalRef lets GetObject release the returned local reference after
                // wrapping it; a null Java result gives null.
                return global::Java.Lang.Object.GetObject<global::Rentevia.Code.Language.Javascript.JavaScriptLanguage>(__rm.Handle, JniHandleOwnership.TransferLocalRef);
            }
        }

    }
}
