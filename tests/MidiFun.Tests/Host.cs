using System;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using Xamarin.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// Each run gets its own home folder; the app is started as the Android host stand-in starts it.
/// </summary>
static class Host
{
    public static readonly string Home = Path.Combine(Path.GetTempPath(), "midifun-" + Guid.NewGuid().ToString("N"));

    [ModuleInitializer]
    internal static void UseOwnHome()
    {
        Environment.SetEnvironmentVariable("HOME", Home);
        Directory.CreateDirectory(Path.Combine(Home, ".local", "share"));
    }

    public static string Marker => Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "FirstLaunch");

    /// <summary>Starts the app past the first-launch page, and gives the shell it shows.</summary>
    public static MidiFun.Frame StartToFrame()
    {
        Start.Run();
        if (!File.Exists(Marker)) File.WriteAllText(Marker, "");
        Start.Run();
        return (MidiFun.Frame)Application.Current.MainPage;
    }

    public static T Find<T>(Element root, Func<T, bool> match = null) where T : Element =>
        root.Descendants().OfType<T>().First(e => match == null || match(e));

    public static void Tap(Button button) => ((IButtonController)button).SendClicked();
}
