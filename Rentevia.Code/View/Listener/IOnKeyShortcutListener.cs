/*
 * Declares the managed side of a Java callback interface. An implementation receives onKeyShortcut
 * calls from Java with an int and an Android KeyEvent, and its bool result goes back to the Java
 * caller. Instances implemented in Java are wrapped by the invoker type that the Register
 * attribute names.
 */
using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;
using Rentevia.Code.View.Listener;

namespace Rentevia.Code.View.Listener
{
	[Android.Runtime.Register("rentevia/code/view/listener/OnKeyShortcutListener", "", "Rentevia.Code.View.Listener.IOnKeyShortcutListenerInvoker")]
	public partial interface IOnKeyShortcutListener : global::Android.Runtime.IJavaObject, global::System.IDisposable, global::Java.Interop.IJavaPeerable
	{
		/// <summary>
		/// The JNI signature must match the int and KeyEvent parameters and the bool result.
		/// Changing the method means changing that string as well.
		/// </summary>
		[Register("onKeyShortcut", "(ILandroid/view/KeyEvent;)Z", "GetOnKeyShortcut_ILandroid_view_KeyEvent_Handler:Rentevia.Code.View.Listener.IOnKeyShortcutListenerInvoker, LuaEditor")]
		bool OnKeyShortcut(int p0, Android.Views.KeyEvent p1);
	}
}
