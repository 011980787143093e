/*
 * Tests drive app startup through Start.Run and inspect Application.Current.MainPage. The marker
 * file at Host.Marker picks the path: when it is absent, a consent page comes first, and tapping
 * its button writes the marker and swaps in the Frame shell; when it is present, the Frame shows
 * at once. Each test sets the marker itself before starting, because the file and the current
 * application are shared.
 */
using System.IO;
using System.Linq;
using MidiFun;
using MidiFun.Logic;
using Xamarin.Forms;
using Xunit;

public class StartTests
{
    [Fact]
    public void FirstStartAsksConsentThenShowsTheFrameWithItsTabs()
    {
        // Deleting the marker forces the first-start path, which a file left over from another
        // test would skip.
        if (File.Exists(Host.Marker)) File.Delete(Host.Marker);
        Start.Run();

        var first = Assert.IsType<FirstLaunch>(Application.Current.MainPage);
        var consent = Host.Find<CheckBox>(first);
        var go = Host.Find<Button>(first, b => b.Text == "开始使用");
        // The start button stays disabled until consent is checked.
        Assert.False(go.IsEnabled);
        consent.IsChecked = true;
        Assert.True(go.IsEnabled);
        Host.Tap(go);

        Assert.True(File.Exists(Host.Marker));
        var frame = Assert.IsType<MidiFun.Frame>(Application.Current.MainPage);
        var tabs = frame.Items[0].Items;
        Assert.Equal(new[] { "电圈", "创作", "学习" }, tabs.Select(t => t.Title.Trim()));
        // Three tabs yield four pages, so one tab holds two contents; GetOrCreateContent builds
        // each page so that its binding context can be checked.
        var pages = tabs.SelectMany(t => t.Items).Select(c => ((IShellContentController)c).GetOrCreateContent()).ToList();
        Assert.Collection(pages,
            p => Assert.IsType<IndexViewModel>(Assert.IsType<Index>(p).BindingContext),
            p => Assert.IsType<TopViewModel>(Assert.IsType<Top>(p).BindingContext),
            p => Assert.IsType<MineViewModel>(Assert.IsType<Mine>(p).BindingContext),
            p => Assert.IsType<iCenterViewModel>(Assert.IsType<iCenter>(p).BindingContext));
        Assert.IsType<FrameViewModel>(frame.BindingContext);
    }

    [Fact]
    public void NextStartShowsTheFrameDirectly()
    {
        // An empty marker file is enough to take the later-start path.
        File.WriteAllText(Host.Marker, "");
        Start.Run();
        Assert.IsType<MidiFun.Frame>(Application.Current.MainPage);
        Assert.Equal("Frame: 电圈 / 电音社区", Start.Describe(Application.Current.MainPage));
        Assert.Equal("CodeEditorRender", Xamarin.Forms.Internals.Registrar.Registered.GetHandlerType(typeof(CodeEditor))?.Name);
        Assert.Equal("myEditorRender", Xamarin.Forms.Internals.Registrar.Registered.GetHandlerType(typeof(myEditor))?.Name);
    }

    [Fact]
    public void BackWithAMessageShownClosesItAndStays()
    {
        var frame = Host.StartToFrame();
        foreach (var page in frame.Items[0].Items.SelectMany(t => t.Items).Select(c => ((IShellContentController)c).GetOrCreateContent()).Where(p => !(p is iCenter)))
        {
            // dynamic reaches ShowHideMsgCommand and IsMsgVisible on each view model without a
            // shared type.
            dynamic vm = page.BindingContext;
            vm.ShowHideMsgCommand.Execute("消息");
            Assert.True(vm.IsMsgVisible);
            // The first back press is handled and hides the message; the second returns false and
            // is left to the shell.
            Assert.True(page.SendBackButtonPressed());
            Assert.False(vm.IsMsgVisible);
            Assert.False(page.SendBackButtonPressed());
        }
    }
}
