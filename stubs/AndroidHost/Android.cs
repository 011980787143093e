// Stand-in for the parts of Android (Mono.Android) that MidiFun's Android head calls: the
// application and activity lifecycle as Android drives it, windows, views and the soft keyboard.
// It draws nothing; views keep the state the head sets on them.
using System;
using System.Collections.Generic;
using Android.Content;
using Android.OS;
using Android.Views;

namespace Android.Runtime
{
    public enum JniHandleOwnership { DoNotTransfer, TransferLocalRef, TransferGlobalRef }

    [AttributeUsage(AttributeTargets.Parameter | AttributeTargets.ReturnValue)]
    public class GeneratedEnumAttribute : Attribute { }

    public static class ResourceIdManager
    {
        public static void UpdateIdValues() { }
    }
}

namespace Android.Content
{
    public class Context : Java.Lang.Object
    {
        public const string InputMethodService = "input_method";

        public virtual Context ApplicationContext => (Context)App.Application.Current ?? this;

        /// <summary>
        /// Only the input-method name yields a service here, a new manager on each call. Any other
        /// name gives null, while Android returns its own service for each name it knows.
        /// </summary>
        public virtual object GetSystemService(string name) =>
            name == InputMethodService ? new Views.InputMethods.InputMethodManager() : null;
    }
}

namespace Android.Content.PM
{
    [Flags]
    public enum ConfigChanges { Orientation = 0x80, ScreenSize = 0x400 }

    public enum Permission { Denied = -1, Granted = 0 }
}

namespace Android.OS
{
    public class Bundle { }

    public enum BuildVersionCodes { Lollipop = 21, R = 30 }

    public static class Build
    {
        public static class VERSION
        {
            /// <summary>
            /// Always reports API level 30, whereas Android reports the level of the device the app
            /// runs on.
            /// </summary>
            public static BuildVersionCodes SdkInt => BuildVersionCodes.R;
        }
    }

    public interface IBinder { }

    [Flags]
    public enum ParcelableWriteFlags { None = 0, ReturnValue = 1 }

    public sealed class Parcel : Java.Lang.Object { }

    public interface IParcelable : Android.Runtime.IJavaObject
    {
        int DescribeContents();
        void WriteToParcel(Parcel dest, ParcelableWriteFlags flags);
    }

    public interface IParcelableCreator : Android.Runtime.IJavaObject { }
}

namespace Android.Graphics.Drawables
{
    public class Drawable : Java.Lang.Object { }
}

namespace Android.Util
{
    public interface IAttributeSet : Android.Runtime.IJavaObject { }

    public class SparseArray : Java.Lang.Object { }
}

namespace Java.IO
{
    public abstract class Reader : Java.Lang.Object
    {
        protected Reader(IntPtr handle, Android.Runtime.JniHandleOwnership transfer) : base(handle, transfer) { }
        public abstract void Close();
        public abstract int Read(char[] buffer, int offset, int count);
    }

    public class File : Java.Lang.Object { }
}

namespace Android.Graphics
{
    public struct Point
    {
        public Point(int x, int y) { X = x; Y = y; }
        public int X, Y;
    }

    public struct Color
    {
        public Color(int r, int g, int b) { R = (byte)r; G = (byte)g; B = (byte)b; }
        public byte R, G, B;
    }
}

namespace Android.App
{
    [AttributeUsage(AttributeTargets.Class)]
    public class ActivityAttribute : Attribute
    {
        public string Label { get; set; }
        public string Icon { get; set; }
        public string Theme { get; set; }
        public bool MainLauncher { get; set; }
        public bool NoHistory { get; set; }
        public Content.PM.ConfigChanges ConfigurationChanges { get; set; }
    }

    [AttributeUsage(AttributeTargets.Class)]
    public class ApplicationAttribute : Attribute
    {
        public string Theme { get; set; }
    }

    [AttributeUsage(AttributeTargets.Class)]
    public class ServiceAttribute : Attribute
    {
        public string Label { get; set; }
        public string Permission { get; set; }
    }

    [AttributeUsage(AttributeTargets.Class, AllowMultiple = true)]
    public class IntentFilterAttribute : Attribute
    {
        public IntentFilterAttribute(string[] actions) { Actions = actions; }
        public string[] Actions { get; }
    }

    public class Application : Context
    {
        public static Application Current { get; private set; }

        public Application(IntPtr handle, Runtime.JniHandleOwnership transfer) { Current = this; }

        public virtual void OnCreate() { }
    }

    public class Activity : Context
    {
        /// <summary>The activities Android has started, oldest first.</summary>
        public static readonly List<Activity> Started = new List<Activity>();

        public Window Window { get; } = new Window();
        public LayoutInflater LayoutInflater => new LayoutInflater(this);

        /// <summary>Android's part: creates the activity and runs its lifecycle up to resumed.</summary>
        public static Activity Launch(Type type, Bundle savedInstanceState = null)
        {
            var activity = (Activity)Activator.CreateInstance(type, true);
            lock (Started) Started.Add(activity);
            // Calls only OnCreate and OnStart, at once and on the caller's thread; Android also
            // calls OnResume before an activity counts as resumed.
            activity.OnCreate(savedInstanceState);
            activity.OnStart();
            return activity;
        }

        protected virtual void OnCreate(Bundle savedInstanceState) { }

        protected virtual void OnStart() { }

        /// <summary>
        /// Launches the new activity before returning, whereas Android's startActivity only queues
        /// the start and creates the activity later.
        /// </summary>
        public void StartActivity(Type type) => Launch(type);

        /// <summary>
        /// Always gives false without passing the event on, whereas Android's Activity hands it to
        /// the window and its views.
        /// </summary>
        public virtual bool DispatchKeyEvent(KeyEvent e) => false;

        public virtual void OnRequestPermissionsResult(int requestCode, string[] permissions, Content.PM.Permission[] grantResults) { }
    }
}

namespace Android.Views
{
    public enum ViewStates { Visible = 0, Invisible = 4, Gone = 8 }

    public class Window
    {
        public Graphics.Color StatusBarColor { get; private set; }
        public void SetStatusBarColor(Graphics.Color color) => StatusBarColor = color;
        public View DecorView { get; } = new ViewGroup();
    }

    public class View : Java.Lang.Object
    {
        public View() { }
        public View(Context context) { Context = context; }
        protected View(IntPtr javaReference, Android.Runtime.JniHandleOwnership transfer) : base(javaReference, transfer) { }

        public Context Context { get; }
        public ViewStates Visibility { get; set; }
        public bool Enabled { get; set; } = true;
        public int ScrollX { get; set; }
        public int ScrollY { get; set; }
        /// <summary>
        /// Always null, whereas Android returns a token once the view is attached to a window.
        /// </summary>
        public IBinder WindowToken => null;
        public ViewGroup Parent { get; internal set; }
        public View RootView => Parent?.RootView ?? this;

        public class FocusChangeEventArgs : EventArgs
        {
            public bool HasFocus { get; set; }
        }

        public class TouchEventArgs : EventArgs
        {
            public MotionEvent Event { get; set; }
            public bool Handled { get; set; }
        }

        public event EventHandler<FocusChangeEventArgs> FocusChange;
        public event EventHandler Click;
        public event EventHandler<TouchEventArgs> Touch;

        public virtual View FindViewById(int id) => null;
        public virtual bool OnTouchEvent(MotionEvent e) => false;
        public void ScrollTo(int x, int y) { ScrollX = x; ScrollY = y; }
        public void SetLeftTopRightBottom(int left, int top, int right, int bottom) { }
        public void OffsetLeftAndRight(int offset) { }
        public void OffsetTopAndBottom(int offset) { }
    }

    public class MotionEvent { }

    public class ViewGroup : View
    {
        readonly List<View> children = new List<View>();

        public ViewGroup() { }
        public ViewGroup(Context context) : base(context) { }

        public class LayoutParams
        {
            public const int MatchParent = -1, WrapContent = -2;
            public LayoutParams(int width, int height) { Width = width; Height = height; }
            public int Width, Height;
        }

        public View GetChildAt(int index) => index < children.Count ? children[index] : null;

        public void AddView(View child, LayoutParams layoutParams)
        {
            children.Add(child);
            child.Parent = this;
        }

        public void RemoveView(View child)
        {
            if (children.Remove(child)) child.Parent = null;
        }

        /// <summary>
        /// Any view group answers the framework content id with itself and every other id with
        /// null; Android searches the group's children by id.
        /// </summary>
        public override View FindViewById(int id) => id == Resource.Id.Content ? this : null;
    }

    public class LayoutInflater
    {
        public LayoutInflater(Context context) { Context = context; }
        public Context Context { get; }

        /// <summary>Only the keyboard panel layout is inflated: into a keyboard view.</summary>
        public View Inflate(int resource, ViewGroup root) => new InputMethodServices.KeyboardView(Context);
    }

    public enum Keycode { Unknown = 0 }

    public enum KeyEventActions { Down = 0, Up = 1 }

    [Flags]
    public enum KeyEventFlags { SoftKeyboard = 2, KeepTouchMode = 4 }

    public class KeyEvent : Java.Lang.Object
    {
        /// <summary>
        /// Only the action, key code and flags are kept; Android also keeps the times, repeat
        /// count, meta state, device and scan code.
        /// </summary>
        public KeyEvent(long downTime, long eventTime, KeyEventActions action, Keycode code, int repeat, int metaState, int deviceId, int scancode, KeyEventFlags flags)
        {
            Action = action;
            KeyCode = code;
            Flags = flags;
        }

        public KeyEventActions Action { get; }
        public Keycode KeyCode { get; }
        public KeyEventFlags Flags { get; }
    }
}

namespace Android.Views.InputMethods
{
    public enum HideSoftInputFlags { None = 0, ImplicitOnly = 1, NotAlways = 2 }

    public class InputMethodManager
    {
        public bool HideSoftInputFromWindow(IBinder windowToken, HideSoftInputFlags flags) => true;
        public bool HideSoftInputFromWindow(IBinder windowToken, int flags) => true;
    }
}

namespace Android.InputMethodServices
{
    public class Keyboard
    {
        public Keyboard(Context context, int xmlLayoutResId) { XmlLayoutResId = xmlLayoutResId; }
        public int XmlLayoutResId { get; }
    }

    public class KeyboardView : View
    {
        public KeyboardView(Context context) : base(context) { }

        public interface IOnKeyboardActionListener
        {
            void OnKey(Keycode primaryCode, Keycode[] keyCodes);
            void OnPress(Keycode primaryCode);
            void OnRelease(Keycode primaryCode);
            void OnText(Java.Lang.ICharSequence text);
            void SwipeDown();
            void SwipeLeft();
            void SwipeRight();
            void SwipeUp();
        }

        public IOnKeyboardActionListener OnKeyboardActionListener { get; set; }
        public Keyboard Keyboard { get; set; }
    }

    public class InputMethodService : Context
    {
        public LayoutInflater LayoutInflater => new LayoutInflater(this);
        public virtual View OnCreateInputView() => null;
    }
}

namespace Android.Widget
{
    public enum LayoutRules { AlignParentBottom = 12 }

    public class EditText : View
    {
        public EditText(Context context) : base(context) { }
        public string Text { get; set; }
    }

    public class LinearLayout : ViewGroup
    {
        public LinearLayout(Context context) : base(context) { }
    }

    public class RelativeLayout : ViewGroup
    {
        public RelativeLayout(Context context) : base(context) { }

        public new class LayoutParams : ViewGroup.LayoutParams
        {
            public LayoutParams(int width, int height) : base(width, height) { }
            public List<LayoutRules> Rules { get; } = new List<LayoutRules>();
            public void AddRule(LayoutRules verb) => Rules.Add(verb);
        }
    }
}

namespace Android.Support.V7.Widget
{
    public class AppCompatEditText : Android.Widget.EditText
    {
        public AppCompatEditText(Context context) : base(context) { }
    }
}

namespace Android
{
    /// <summary>The framework's own resource ids.</summary>
    public static class Resource
    {
        public static class Id
        {
            public const int Content = 16908290;
        }
    }
}

namespace Java.Lang
{
    public class Object : Android.Runtime.IJavaObject, Java.Interop.IJavaPeerable
    {
        public Object() { }
        public Object(IntPtr handle, Android.Runtime.JniHandleOwnership transfer) { Handle = handle; }

        public IntPtr Handle { get; private set; }
        public virtual Java.Interop.JniPeerMembers JniPeerMembers => null;
        protected virtual IntPtr ThresholdClass => IntPtr.Zero;
        protected virtual Type ThresholdType => GetType();

        protected void SetHandle(IntPtr value, Android.Runtime.JniHandleOwnership transfer) => Handle = value;

        /// <summary>
        /// Any non-zero handle throws instead of returning the managed peer as Android's runtime
        /// does, so callbacks from Java that look up their peer fail here.
        /// </summary>
        public static T GetObject<T>(IntPtr handle, Android.Runtime.JniHandleOwnership transfer) where T : class, Android.Runtime.IJavaObject =>
            handle == IntPtr.Zero ? null : throw new Java.Interop.JavaUnavailableException();

        public static T GetObject<T>(IntPtr jnienv, IntPtr handle, Android.Runtime.JniHandleOwnership transfer) where T : class, Android.Runtime.IJavaObject =>
            GetObject<T>(handle, transfer);

        public void Dispose() => Dispose(true);
        protected virtual void Dispose(bool disposing) { }
    }

    public interface ICharSequence : Android.Runtime.IJavaObject, IEnumerable<char>
    {
        char CharAt(int index);
        int Length();
        ICharSequence SubSequenceFormatted(int start, int end);
        string ToString();
    }

    public sealed class String : Object, ICharSequence
    {
        readonly string value;
        public String(string value) { this.value = value; }
        public char CharAt(int index) => value[index];
        public int Length() => value.Length;
        public ICharSequence SubSequenceFormatted(int start, int end) => new String(value.Substring(start, end - start));
        public override string ToString() => value;
        public IEnumerator<char> GetEnumerator() => value.GetEnumerator();
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public abstract class Enum : Object
    {
        protected Enum(IntPtr handle, Android.Runtime.JniHandleOwnership transfer) : base(handle, transfer) { }
    }

    public class Exception : System.Exception, Android.Runtime.IJavaObject, Java.Interop.IJavaPeerable
    {
        public IntPtr Handle => IntPtr.Zero;
        public void Dispose() { }
        public Exception() { }
        public Exception(IntPtr handle, Android.Runtime.JniHandleOwnership transfer) { }
        public virtual Java.Interop.JniPeerMembers JniPeerMembers => null;
        protected virtual IntPtr ThresholdClass => IntPtr.Zero;
        protected virtual Type ThresholdType => GetType();
        /// <summary>
        /// Ignores the value, so Handle stays zero, unlike the real binding, which keeps the Java
        /// object's handle.
        /// </summary>
        protected void SetHandle(IntPtr value, Android.Runtime.JniHandleOwnership transfer) { }
    }

    public static class JavaSystem
    {
        public static long CurrentTimeMillis() => DateTimeOffset.UtcNow.ToUnixTimeMilliseconds();
    }

    public class IllegalStateException : Exception { }
}
