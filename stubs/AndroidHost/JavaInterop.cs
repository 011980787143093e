// Stand-in for Java.Interop and the JNI parts of Mono.Android (Android.Runtime) that the code-editor
// binding calls. There is no Java VM here: the binding compiles against these members, and every
// call that would reach Java throws JavaUnavailableException.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Java.Interop
{
    public class JavaUnavailableException : NotSupportedException
    {
        public JavaUnavailableException() : base("No Java VM here: the Java library behind this binding runs only on a phone.") { }
    }

    public enum JniObjectReferenceType { Invalid, Local, Global, WeakGlobal }

    public struct JniObjectReference
    {
        public JniObjectReference(IntPtr handle, JniObjectReferenceType type = JniObjectReferenceType.Invalid)
        {
            Handle = handle;
            Type = type;
        }

        public IntPtr Handle { get; }
        public JniObjectReferenceType Type { get; }
        public bool IsValid => Handle != IntPtr.Zero;
    }

    public struct JniArgumentValue
    {
        readonly long value;
        public JniArgumentValue(bool value) { this.value = value ? 1 : 0; }
        public JniArgumentValue(sbyte value) { this.value = value; }
        public JniArgumentValue(char value) { this.value = value; }
        public JniArgumentValue(short value) { this.value = value; }
        public JniArgumentValue(int value) { this.value = value; }
        public JniArgumentValue(long value) { this.value = value; }
        public JniArgumentValue(float value) { this.value = BitConverter.SingleToInt32Bits(value); }
        public JniArgumentValue(double value) { this.value = BitConverter.DoubleToInt64Bits(value); }
        public JniArgumentValue(IntPtr value) { this.value = (long)value; }
        public JniArgumentValue(JniObjectReference value) { this.value = (long)value.Handle; }
    }

    public interface IJavaPeerable : IDisposable
    {
        JniPeerMembers JniPeerMembers { get; }
    }

    public sealed class JniType
    {
        /// <summary>
        /// Always the default reference, whose Handle is zero so IsValid is false; the real JniType
        /// holds a reference to a loaded Java class.
        /// </summary>
        public JniObjectReference PeerReference => default;
    }

    public unsafe sealed class JniInstanceMethods
    {
        public JniObjectReference StartCreateInstance(string constructorSignature, Type declaringType, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public void FinishCreateInstance(string constructorSignature, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public void InvokeVirtualVoidMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public void InvokeNonvirtualVoidMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public bool InvokeVirtualBooleanMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public bool InvokeNonvirtualBooleanMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public char InvokeVirtualCharMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public char InvokeNonvirtualCharMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public int InvokeVirtualInt32Method(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public int InvokeNonvirtualInt32Method(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public int InvokeAbstractInt32Method(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public JniObjectReference InvokeVirtualObjectMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public JniObjectReference InvokeNonvirtualObjectMethod(string encodedMember, IJavaPeerable self, JniArgumentValue* parameters) => throw new JavaUnavailableException();
    }

    public unsafe sealed class JniStaticMethods
    {
        public void InvokeVoidMethod(string encodedMember, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public int InvokeInt32Method(string encodedMember, JniArgumentValue* parameters) => throw new JavaUnavailableException();
        public JniObjectReference InvokeObjectMethod(string encodedMember, JniArgumentValue* parameters) => throw new JavaUnavailableException();
    }

    public sealed class JniInstanceFields
    {
        public int GetInt32Value(string encodedMember, IJavaPeerable self) => throw new JavaUnavailableException();
        public JniObjectReference GetObjectValue(string encodedMember, IJavaPeerable self) => throw new JavaUnavailableException();
        public void SetValue(string encodedMember, IJavaPeerable self, int value) => throw new JavaUnavailableException();
        public void SetValue(string encodedMember, IJavaPeerable self, bool value) => throw new JavaUnavailableException();
        public void SetValue(string encodedMember, IJavaPeerable self, JniObjectReference value) => throw new JavaUnavailableException();
    }

    public sealed class JniStaticFields
    {
        public char GetCharValue(string encodedMember) => throw new JavaUnavailableException();
        public JniObjectReference GetObjectValue(string encodedMember) => throw new JavaUnavailableException();
        public void SetValue(string encodedMember, JniObjectReference value) => throw new JavaUnavailableException();
        public void SetValue(string encodedMember, char value) => throw new JavaUnavailableException();
    }

    public class JniPeerMembers
    {
        public JniPeerMembers(string jniPeerTypeName, Type managedPeerType)
        {
            JniPeerTypeName = jniPeerTypeName;
            ManagedPeerType = managedPeerType;
        }

        public string JniPeerTypeName { get; }
        public Type ManagedPeerType { get; }
        public JniType JniPeerType { get; } = new JniType();
        public JniInstanceMethods InstanceMethods { get; } = new JniInstanceMethods();
        public JniStaticMethods StaticMethods { get; } = new JniStaticMethods();
        public JniInstanceFields InstanceFields { get; } = new JniInstanceFields();
        public JniStaticFields StaticFields { get; } = new JniStaticFields();
    }

    public static class EventHelper
    {
        public static void AddEventHandler<TInterface, TImplementor>(ref WeakReference implementor, Func<TImplementor> creator, Action<TInterface> setListener, Action<TImplementor> add)
            where TImplementor : Java.Lang.Object, TInterface => throw new JavaUnavailableException();

        public static void RemoveEventHandler<TInterface, TImplementor>(ref WeakReference implementor, Func<TImplementor, bool> empty, Action<TInterface> unsetListener, Action<TImplementor> remove)
            where TImplementor : Java.Lang.Object, TInterface => throw new JavaUnavailableException();
    }
}

namespace Android.Runtime
{
    using Java.Interop;

    public interface IJavaObject : IDisposable
    {
        IntPtr Handle { get; }
    }

    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Interface | AttributeTargets.Method | AttributeTargets.Constructor | AttributeTargets.Property | AttributeTargets.Field, AllowMultiple = false)]
    public sealed class RegisterAttribute : Attribute
    {
        public RegisterAttribute(string name) { Name = name; }
        public RegisterAttribute(string name, string signature, string connector) : this(name) { Signature = signature; Connector = connector; }
        public string Name { get; }
        public string Signature { get; set; }
        public string Connector { get; set; }
        public bool DoNotGenerateAcw { get; set; }
        public int ApiSince { get; set; }
    }

    public class XAPeerMembers : JniPeerMembers
    {
        public XAPeerMembers(string jniPeerTypeName, Type managedPeerType) : base(jniPeerTypeName, managedPeerType) { }
    }

    public static class JNINativeWrapper
    {
        /// <summary>
        /// Gives back the very delegate it is given, where Mono.Android's version wraps it so that
        /// an exception thrown in a callback from Java is caught and handed to the runtime's
        /// unhandled-exception handling.
        /// </summary>
        public static Delegate CreateDelegate(Delegate dlg) => dlg;
    }

    public static class JNIEnv
    {
        public static IntPtr NewString(string text) => throw new JavaUnavailableException();
        public static string GetString(IntPtr value, JniHandleOwnership transfer) => throw new JavaUnavailableException();
        public static IntPtr NewArray(char[] array) => throw new JavaUnavailableException();
        public static IntPtr NewArray(string[] array) => throw new JavaUnavailableException();
        public static void CopyArray(IntPtr src, char[] dest) => throw new JavaUnavailableException();
        public static void CopyArray(char[] src, IntPtr dest) => throw new JavaUnavailableException();
        public static void CopyArray(IntPtr src, string[] dest) => throw new JavaUnavailableException();
        public static void CopyArray(string[] src, IntPtr dest) => throw new JavaUnavailableException();
        public static Array GetArray(IntPtr array_ptr, JniHandleOwnership transfer, Type element_type) => throw new JavaUnavailableException();
        public static IntPtr ToLocalJniHandle(IJavaObject value) => throw new JavaUnavailableException();
        /// <summary>
        /// These two do nothing, where the real ones free a JNI reference. No call here ever yields
        /// a reference to free, so cleanup code can run through them without throwing.
        /// </summary>
        public static void DeleteLocalRef(IntPtr jobject) { }
        public static void DeleteGlobalRef(IntPtr jobject) { }
        public static IntPtr NewGlobalRef(IntPtr jobject) => throw new JavaUnavailableException();
        public static IntPtr GetObjectClass(IntPtr jobject) => throw new JavaUnavailableException();
        public static string GetClassNameFromInstance(IntPtr jobject) => throw new JavaUnavailableException();
        public static bool IsInstanceOf(IntPtr obj, IntPtr clazz) => throw new JavaUnavailableException();
        public static IntPtr GetMethodID(IntPtr kls, string name, string signature) => throw new JavaUnavailableException();
        public static unsafe void CallVoidMethod(IntPtr jobject, IntPtr jmethod, JValue* parms) => throw new JavaUnavailableException();
        public static unsafe int CallIntMethod(IntPtr jobject, IntPtr jmethod, JValue* parms) => throw new JavaUnavailableException();
        public static int CallIntMethod(IntPtr jobject, IntPtr jmethod) => throw new JavaUnavailableException();
        public static unsafe bool CallBooleanMethod(IntPtr jobject, IntPtr jmethod, JValue* parms) => throw new JavaUnavailableException();
        public static unsafe IntPtr CallObjectMethod(IntPtr jobject, IntPtr jmethod, JValue* parms) => throw new JavaUnavailableException();
        public static IntPtr StartCreateInstance(string jniClassName, string signature) => throw new JavaUnavailableException();
        public static void FinishCreateInstance(IntPtr instance, string signature) => throw new JavaUnavailableException();
    }

    public struct JValue
    {
        readonly long value;
        public JValue(bool value) { this.value = value ? 1 : 0; }
        public JValue(char value) { this.value = value; }
        public JValue(int value) { this.value = value; }
        public JValue(long value) { this.value = value; }
        public JValue(IntPtr value) { this.value = (long)value; }
        public JValue(IJavaObject value) { this.value = (long)(value?.Handle ?? IntPtr.Zero); }
    }

    public static class CharSequence
    {
        public static IntPtr ToLocalJniHandle(Java.Lang.ICharSequence value) => throw new JavaUnavailableException();
        public static IntPtr ToLocalJniHandle(string value) => throw new JavaUnavailableException();
    }

    public class JavaList : Java.Lang.Object, IList
    {
        /// <summary>
        /// Items live in a managed ArrayList, so a JavaList made here works as a plain in-memory
        /// list with no Java peer; Mono.Android's JavaList is backed by a java.util.ArrayList
        /// reached over JNI. Only the static handle conversions throw.
        /// </summary>
        readonly ArrayList items = new ArrayList();
        public static IList FromJniHandle(IntPtr handle, JniHandleOwnership transfer) => throw new JavaUnavailableException();
        public static IntPtr ToLocalJniHandle(IList items) => throw new JavaUnavailableException();
        public object this[int index] { get => items[index]; set => items[index] = value; }
        public bool IsFixedSize => false;
        public bool IsReadOnly => false;
        public int Count => items.Count;
        public bool IsSynchronized => false;
        public object SyncRoot => items;
        public int Add(object value) => items.Add(value);
        public void Clear() => items.Clear();
        public bool Contains(object value) => items.Contains(value);
        public void CopyTo(Array array, int index) => items.CopyTo(array, index);
        public IEnumerator GetEnumerator() => items.GetEnumerator();
        public int IndexOf(object value) => items.IndexOf(value);
        public void Insert(int index, object value) => items.Insert(index, value);
        public void Remove(object value) => items.Remove(value);
        public void RemoveAt(int index) => items.RemoveAt(index);
    }

    public class JavaList<T> : JavaList, IList<T>
    {
        public static new IList<T> FromJniHandle(IntPtr handle, JniHandleOwnership transfer) => throw new JavaUnavailableException();
        public static IntPtr ToLocalJniHandle(IList<T> items) => throw new JavaUnavailableException();
        T IList<T>.this[int index] { get => (T)this[index]; set => this[index] = value; }
        public void Add(T item) => base.Add(item);
        public bool Contains(T item) => base.Contains(item);
        public void CopyTo(T[] array, int arrayIndex) => base.CopyTo(array, arrayIndex);
        public int IndexOf(T item) => base.IndexOf(item);
        public void Insert(int index, T item) => base.Insert(index, item);
        public bool Remove(T item) { var had = base.Contains(item); base.Remove(item); return had; }
        IEnumerator<T> IEnumerable<T>.GetEnumerator() { foreach (T item in this) yield return item; }
    }

    public class JavaDictionary : Java.Lang.Object
    {
        public static IDictionary FromJniHandle(IntPtr handle, JniHandleOwnership transfer) => throw new JavaUnavailableException();
        public static IntPtr ToLocalJniHandle(IDictionary dictionary) => throw new JavaUnavailableException();
    }

    public static class JavaArray<T>
    {
        public static IList<T> FromJniHandle(IntPtr handle, JniHandleOwnership transfer) => throw new JavaUnavailableException();
        public static IntPtr ToLocalJniHandle(IList<T> value) => throw new JavaUnavailableException();
    }
}
