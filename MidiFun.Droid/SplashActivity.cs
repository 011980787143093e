/*
 * Launcher activity using the splash theme: it whitens the status bar on Lollipop and later, then
 * starts MainActivity, and NoHistory keeps it off the back stack.
 */
using Android.App;
using Android.Content;
using Android.Content.PM;
using Android.Graphics;
using Android.OS;

namespace MidiFun.Droid
{
    [Activity(Theme = "@style/SplashTheme", MainLauncher = true, NoHistory = true, ConfigurationChanges = ConfigChanges.ScreenSize | ConfigChanges.Orientation)]
    internal class SplashActivity : Activity
    {
        protected override void OnCreate(Bundle savedInstanceState)
        {
            // set white status bar
            if (Build.VERSION.SdkInt >= BuildVersionCodes.Lollipop)
            {
                // SetStatusBarColor needs API 21, hence the version check.
                Window.SetStatusBarColor(new Color(255, 255, 255));
            }

            base.OnCreate(savedInstanceState);

            StartActivity(typeof(MainActivity));
        }
    }
}
