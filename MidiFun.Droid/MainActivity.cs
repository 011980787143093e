/*
 * Hosts the Android side of the app: an activity and an application class prepare the platform
 * plugins before the shared app starts. MainActivity sets up the toolbar layouts, the
 * current-activity plugin, Xamarin.Forms, Essentials and the PJKSdk call, then loads App. It also
 * forwards permission results to Essentials so awaited permission requests can finish.
 */
using Android.App;
using Android.Content.PM;
using Android.Runtime;
using Android.OS;
using Xamarin.Essentials;
using MidiFun.Droid;

namespace MidiFun.Droid
{
    [Activity(Label = "MidiFun", Icon = "@mipmap/icon", Theme = "@style/MainTheme", MainLauncher = true, ConfigurationChanges = ConfigChanges.ScreenSize | ConfigChanges.Orientation)]
    public class MainActivity : global::Xamarin.Forms.Platform.Android.FormsAppCompatActivity
    {
        protected override void OnCreate(Bundle savedInstanceState)
        {
            // The tab and toolbar layouts are assigned before base.OnCreate, which reads them
            // while building the activity's chrome.
            TabLayoutResource = Resource.Layout.Tabbar;
            ToolbarResource = Resource.Layout.Toolbar;

            base.OnCreate(savedInstanceState);
            Plugin.CurrentActivity.CrossCurrentActivity.Current.Init(this, savedInstanceState);

            // SetFlags must run before Forms.Init, so the experimental RadioButton is enabled when
            // Forms starts.
            global::Xamarin.Forms.Forms.SetFlags("RadioButton_Experimental");
            global::Xamarin.Forms.Forms.Init(this, savedInstanceState);
            Platform.Init(this, savedInstanceState);
            PJKSdk.Of<miaApp>().Init(0, 0, "YOUR_APP_KEY", true, false, true, this, null, false);

            LoadApplication(new App());
        }
        public override void OnRequestPermissionsResult(int requestCode, string[] permissions, Android.Content.PM.Permission[] grantResults)
        {
            // Forwarding the result lets Essentials complete its pending permission requests.
            Platform.OnRequestPermissionsResult(requestCode, permissions, grantResults);
            base.OnRequestPermissionsResult(requestCode, permissions, grantResults);
        }
    }
}
