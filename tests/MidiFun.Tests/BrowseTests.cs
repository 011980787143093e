/*
 * Drives the browsing pages of the started app and checks where each tap leads. Each test gets the
 * shell from Host.StartToFrame and reaches pages in one of two ways: as tab contents through
 * Host.Content, or as modals pushed on the frame. Taps go through the controller interfaces, so no
 * renderer is needed, and Host.Until polls because the pages open in the background. Address reads
 * the URL a page's WebView holds, which lets a test check what the Browser was asked to load.
 */
using System.Linq;
using MidiFun;
using MidiFun.Logic;
using Plugin.Toast;
using Xamarin.Essentials;
using Xamarin.Forms;
using Xunit;

public class BrowseTests
{
    /// <summary>
    /// The cast needs a URL source; any other kind of WebView source throws InvalidCastException,
    /// so call this only on pages that load an address.
    /// </summary>
    static string Address(Page page) => ((UrlWebViewSource)Host.Find<WebView>(page).Source).Url;

    [Fact]
    public void LearningCenterListsItsAppsAndRoutesEach()
    {
        var frame = Host.StartToFrame();
        // Index 3 is the fourth tab content, the learning center, in Host.Content's order.
        var page = Host.Content(frame, 3);
        var vm = (iCenterViewModel)page.BindingContext;
        // The rows tapped below (0, 2 and 3) depend on this order of the four entries.
        Assert.Equal(new[] { "知识库", "课程", "交流", "关于" }, vm.Apps.Select(a => a.Title));
        Assert.All(vm.Apps, a => Assert.False(string.IsNullOrEmpty(a.Tag) || string.IsNullOrEmpty(a.Logo)));
        // NotifyRowTapped runs the item-tap path as a user's tap would.
        var list = (IListViewController)Host.Find<ListView>(page);

        // Row 0 is expected to open a Browser. The wait is needed because the push happens after
        // the tap returns.
        list.NotifyRowTapped(0, null);
        Host.Until(() => Host.Top(frame) is Browser);
        Assert.Equal("http://www.music-site.example/apps/yybc/intro.html", Address(Host.Top(frame)));

        // Row 2 opens no page. It copies a number, shows a toast naming it, and the clipboard is
        // read back to confirm.
        list.NotifyRowTapped(2, null);
        Host.Until(() => CrossToastPopUp.Shown.LastOrDefault() == "已复制：123456789");
        Assert.Equal("123456789", Clipboard.GetTextAsync().Result);

        // Row 3 shows FirstLaunch. PageNavCommand then takes a page name and puts Chat on top of
        // it.
        list.NotifyRowTapped(3, null);
        Host.Until(() => Host.Top(frame) is FirstLaunch);
        vm.PageNavCommand.Execute("Chat");
        Host.Until(() => Host.Top(frame) is Chat);
    }

    [Fact]
    public void BannerHelpAndFirstLaunchLinksOpenTheBrowser()
    {
        var frame = Host.StartToFrame();
        // Tab 0 is Index, and its banner ImageButton sits in the list header.
        var index = (ListView)Host.Find<ListView>(Host.Content(frame, 0));
        Host.Tap(Host.Find<ImageButton>((View)index.Header));
        Host.Until(() => Host.Top(frame) is Browser);
        Assert.Equal("http://www.company.example/apps/yybc/dianquan.html", Address(Host.Top(frame)));

        ((MineViewModel)Host.Content(frame, 2).BindingContext).PageNavCommand.Execute("Editor");
        var editor = Host.Top(frame);
        Host.Tap(Host.Find<Button>(editor, b => b.CommandParameter as string == "Browser://http://www.music-apps.example/apps/yybc/intro.html"));
        Host.Until(() => Host.Top(frame) is Browser);
        Assert.Equal("http://www.music-apps.example/apps/yybc/intro.html", Address(Host.Top(frame)));

        // StartToFrame already wrote the first-launch marker, so this page is built and pushed by
        // hand.
        var first = new FirstLaunch();
        frame.Navigation.PushModalAsync(first);
        foreach (var (text, url) in new[] { ("服务协议", "http://www.appsite.example/apps/yybc/fuwuxieyi.html"), ("隐私政策", "http://www.appsite.example/apps/yybc/yinsizhengce.html") })
        {
            Host.Tap(Host.Find<Button>(first, b => b.Text == text));
            // The wait matches on the address as well as the type. On the second pass the first
            // link's Browser is still on top and would otherwise satisfy it.
            Host.Until(() => Host.Top(frame) is Browser b && Address(b) == url);
        }
    }

    [Fact]
    public void BrowserStepsBackAndHandsOnLinksItDoesNotLoad()
    {
        var frame = Host.StartToFrame();
        // The Browser is expected to read this at construction, so it must be set before new
        // Browser().
        MidiFun.App.PageNavParameter = "http://www.music-site.example/apps/yybc/kecheng.html";
        var browser = new Browser();
        frame.Navigation.PushModalAsync(browser);
        var web = Host.Find<WebView>(browser);
        var controller = (IWebViewController)web;
        var back = 0;
        web.GoBackRequested += (s, e) => back++;

        // CanGoBack can only be set through the controller. With it true, back is handled inside
        // the page: one GoBackRequested, and the Browser stays open.
        controller.CanGoBack = true;
        Assert.True(browser.SendBackButtonPressed());
        Assert.Equal((1, browser), (back, Host.Top(frame)));

        // Raises Navigating the way the WebView does when a link is followed; Cancel shows whether
        // the page took over the link.
        WebNavigatingEventArgs Link(string url)
        {
            var e = new WebNavigatingEventArgs(WebNavigationEvent.NewPage, web.Source, url);
            controller.SendNavigating(e);
            return e;
        }
        Assert.False(Link("https://www.music-site.example/apps/yybc/next.html").Cancel);
        // Counting from here keeps openings from earlier tests out. A link of a non-web scheme is
        // expected to be cancelled and handed to Launcher, with the Browser kept on top.
        var launched = Launcher.Opened.Count;
        Assert.True(Link("weixin://dl/chat").Cancel);
        Assert.Equal("weixin://dl/chat", Launcher.Opened.Skip(launched).Single());
        Assert.Same(browser, Host.Top(frame));

        // The editor link is expected to take its code from the clipboard, so the clipboard is
        // filled first.
        Clipboard.SetTextAsync("DoQupu(11, 4, '1 2')");
        Assert.True(Link("midifun-editor:open").Cancel);
        Host.Until(() => Host.Top(frame) is MidiFun.Editor);
        var item = ((EditorViewModel)Host.Top(frame).BindingContext).CurCodeItem;
        Assert.Equal(("试听", "DoQupu(11, 4, '1 2')"), (item.title, item.code));

        // With the editor popped and CanGoBack false, back closes the Browser modal itself.
        frame.Navigation.PopModalAsync();
        controller.CanGoBack = false;
        Assert.True(browser.SendBackButtonPressed());
        Host.Until(() => !frame.Navigation.ModalStack.Contains(browser));
    }

    [Fact]
    public void DetailShowsThePiecePlaysItAndOpensItInTheEditor()
    {
        var frame = Host.StartToFrame();
        var piece = new DataHelper.CodeItem { title = "详情曲", code = "DoQupu(11, 4, '1 2 3')" };
        // Detail reads its piece at construction, so it is set before new Detail().
        MidiFun.Logic.App.NavParameter = piece;
        var detail = new Detail();
        frame.Navigation.PushModalAsync(detail);
        Assert.Contains("详情曲", detail.Descendants().OfType<Label>().Select(l => l.Text));
        Assert.Contains(piece.code, detail.Descendants().OfType<Label>().Select(l => l.Text));
        Assert.Equal("http://www.comments-site.example/App_Apps/MidiFun/pinlun.html#" + piece.id, Address(detail));

        // Counting created players first lets the wait skip players left over from earlier tests.
        var before = Android.Media.MediaPlayer.Created.Count;
        Host.Tap(Host.Find<Button>(detail, b => b.Command == ((DetailViewModel)detail.BindingContext).GoPlayCommand));
        Host.Until(() => Host.Top(frame) is iPlayer && Android.Media.MediaPlayer.Created.Count > before && Android.Media.MediaPlayer.Created.Last().IsPlaying);

        frame.Navigation.PopModalAsync();
        // The edit button is found by its glyph text. Assert.Same requires the editor to get the
        // same CodeItem instance, not a copy.
        Host.Tap(Host.Find<Button>(detail, b => b.Text == "\uEC87"));
        Host.Until(() => Host.Top(frame) is MidiFun.Editor);
        Assert.Same(piece, ((EditorViewModel)Host.Top(frame).BindingContext).CurCodeItem);
    }
}
