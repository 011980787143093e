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
        // The web service stand-in, reached as the app reaches its service: through the proxy setting.
        Environment.SetEnvironmentVariable("http_proxy", Service = CodeShareServer.StartAsync().GetAwaiter().GetResult());
    }

    public static string Service;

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

    public static void Sign(string name, string contact) =>
        MidiFun.Logic.DataHelper.SaveConfig(new System.Xml.Linq.XElement("config", new System.Xml.Linq.XElement("uinfo", new System.Xml.Linq.XAttribute("name", name), new System.Xml.Linq.XAttribute("contact", contact))));

    public static void Tap(IButtonController button) => button.SendClicked();

    /// <summary>The page of the frame's index-th content (Index, Top, Mine, iCenter), as its tab makes it.</summary>
    public static Page Content(MidiFun.Frame frame, int index) =>
        ((IShellContentController)frame.Items[0].Items.SelectMany(t => t.Items).ElementAt(index)).GetOrCreateContent();

    /// <summary>The page last opened over the frame.</summary>
    public static Page Top(MidiFun.Frame frame) => frame.Navigation.ModalStack.LastOrDefault();

    /// <summary>Waits for work a command started in the background.</summary>
    public static void Until(Func<bool> done, int seconds = 20)
    {
        var end = DateTime.Now.AddSeconds(seconds);
        while (!done())
        {
            if (DateTime.Now > end) throw new TimeoutException();
            System.Threading.Thread.Sleep(20);
        }
    }
}
