/*
 * Starts Essentials against the Application object when the process starts, before any activity
 * runs.
 */
using Android.App;
using Android.Runtime;
using System;
using Xamarin.Essentials;

namespace MidiFun.Droid
{
  [Application(Theme = "@android:style/Theme.Light")]
  public class miaApp : Application
  {

    /// <summary>
    /// This is the handle-based constructor Xamarin.Android uses to create an Application subclass.
    /// </summary>
    public miaApp(IntPtr handle, JniHandleOwnership ownerShip) : base(handle, ownerShip)
    {
    }

    public override void OnCreate()
    {
      base.OnCreate();
      Platform.Init(this);
    }

  }
}
