/*
 * Declares the managed side of a Java listener whose onRowChanged callback carries one int.
 * Instances implemented in Java are wrapped by the invoker type that the Register attribute names.
 */
using System;
using System.Runtime.CompilerServices;
using Android.Runtime;
using Java.Interop;
using Rentevia.Code.View.Listener;

namespace Rentevia.Code.View.Listener
{
	[Android.Runtime.Register("rentevia/code/view/listener/OnRowChangedListener", "", "Rentevia.Code.View.Listener.IOnRowChangedListenerInvoker")]
	public partial interface IOnRowChangedListener : global::Android.Runtime.IJavaObject, global::System.IDisposable, global::Java.Interop.IJavaPeerable
	{
		/// <summary>
		/// The void result in the signature means nothing flows back to the Java caller.
		/// </summary>
		[Register("onRowChanged", "(I)V", "GetOnRowChanged_IHandler:Rentevia.Code.View.Listener.IOnRowChangedListenerInvoker, LuaEditor")]
		void OnRowChanged(int p0);
	}
}
