// The start: does Android's part of opening MidiFun and no more. It gives the app its folders,
// creates the application class and calls OnCreate, then starts the main launcher activity
// (SplashActivity), which starts MainActivity; it prints the page shown.
using System;
using System.IO;
using Android.App;
using Android.Runtime;
using MidiFun.Droid;

public static class Start
{
    public static void Main()
    {
        Run();
        Console.WriteLine(Describe(Xamarin.Forms.Application.Current.MainPage));
    }

    public static Activity Run()
    {
        foreach (var folder in new[] { Environment.SpecialFolder.MyDocuments, Environment.SpecialFolder.LocalApplicationData })
            Directory.CreateDirectory(Environment.GetFolderPath(folder, Environment.SpecialFolderOption.DoNotVerify));
        var app = new miaApp(IntPtr.Zero, JniHandleOwnership.DoNotTransfer);
        app.OnCreate();
        return Activity.Launch(typeof(miaApp).Assembly.GetType("MidiFun.Droid.SplashActivity", true));
    }

    public static string Describe(Xamarin.Forms.Page page) => page is Xamarin.Forms.Shell shell
        ? $"{page.GetType().Name}: {shell.CurrentItem?.CurrentItem?.Title} / {shell.CurrentPage?.Title}"
        : page.GetType().Name;
}
