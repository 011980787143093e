/*
 * Declares the managed side of a Java listener called with a bool and two ints through
 * onSelectionChanged. Instances implemented in Java are wrapped by the invoker type that the
 * Register attribute names.
 */
using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;
using Rentevia.Code.View.Listener;

namespace Rentevia.Code.View.Listener
{
	[Android.Runtime.Register("rentevia/code/view/listener/OnSelectionChangedListener", "", "Rentevia.Code.View.Listener.IOnSelectionChangedListenerInvoker")]
	public partial interface IOnSelectionChangedListener : global::Android.Runtime.IJavaObject, global::System.IDisposable, global::Java.Interop.IJavaPeerable
	{
		/// <summary>
		/// The parameter order follows the JNI signature, a boolean then two ints, and must stay in
		/// step with it.
		/// </summary>
		[Register("onSelectionChanged", "(ZII)V", "GetOnSelectionChanged_ZIIHandler:Rentevia.Code.View.Listener.IOnSelectionChangedListenerInvoker, LuaEditor")]
		void OnSelectionChanged(bool p0, int p1, int p2);
	}
}
