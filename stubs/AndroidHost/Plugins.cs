// Stand-ins for device plug-ins MidiFun calls: Plugin.Toast (a toast is the device's UI: it is
// kept and written to the console), Plugin.CurrentActivity (keeps the activity it is given) and
// the PJKSdk SDK (started with an app key; an ad or analytics service, which does nothing here).
using System;
using System.Collections.Generic;

namespace Plugin.Toast.Abstractions
{
    public enum ToastLength { Short, Long }
}

namespace Plugin.Toast
{
    public class CrossToastPopUp
    {
        public static CrossToastPopUp Current { get; } = new CrossToastPopUp();

        /// <summary>Every toast shown, oldest first.</summary>
        public static readonly List<string> Shown = new List<string>();

        public void ShowCustomToast(string message, string bgColor, string txtColor, Abstractions.ToastLength length)
        {
            lock (Shown) Shown.Add(message);
            Console.WriteLine($"[toast] {message}");
        }
    }
}

namespace Plugin.CurrentActivity
{
    public class CrossCurrentActivity
    {
        public static CrossCurrentActivity Current { get; } = new CrossCurrentActivity();

        public Android.App.Activity Activity { get; set; }

        public void Init(Android.App.Activity activity, Android.OS.Bundle bundle) => Activity = activity;
    }
}

public class PJKSdk
{
    public static PJKSdk Of<T>() => new PJKSdk();

    public void Init(int a, int b, string appKey, bool c, bool d, bool e, Android.Content.Context context, object listener, bool f) { }
}
