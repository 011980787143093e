/*
 * Checks the editor's compile-and-play path and the player page. OpenEditor starts the app, opens
 * the Editor through the Mine tab's command and sets its code. The editor's commands choose their
 * action from a string parameter: "Play", "Share", "+" or "-". Players are found through
 * MediaPlayer.Created, which records each one made. NextPlayer counts from a before value read
 * just before the action, so it picks up that action's player.
 */
using System.IO;
using System.Linq;
using Android.Media;
using MidiFun;
using MidiFun.Logic;
using Xamarin.Essentials;
using Xamarin.Forms;
using Xunit;

public class EditorTests
{
    /// <summary>
    /// Returns the frame, the page and the model, so a test can check navigation, the shown views
    /// or the state.
    /// </summary>
    static (MidiFun.Frame, MidiFun.Editor, EditorViewModel) OpenEditor(string code)
    {
        var frame = Host.StartToFrame();
        var mine = (MineViewModel)Host.Content(frame, 2).BindingContext;
        mine.PageNavCommand.Execute("Editor");
        var editor = Assert.IsType<MidiFun.Editor>(Host.Top(frame));
        var vm = (EditorViewModel)editor.BindingContext;
        vm.CurCode = code;
        return (frame, editor, vm);
    }

    /// <summary>
    /// Waits for a player newer than before that is playing. Reading before after the action could
    /// let an older, still-playing player pass.
    /// </summary>
    static MediaPlayer NextPlayer(int before)
    {
        Host.Until(() => MediaPlayer.Created.Count > before && MediaPlayer.Created.Last().IsPlaying);
        return MediaPlayer.Created.Last();
    }

    [Fact]
    public void PlayOpensThePlayerOnTheCompiledFileAndStopReleasesIt()
    {
        var (frame, _, vm) = OpenEditor("DoQupu(11, 4, '1 2 3')");
        var before = MediaPlayer.Created.Count;
        vm.CodeCommand.Execute("Play");

        var player = NextPlayer(before);
        Assert.EndsWith(".mid", player.DataSource);
        // The file must begin with these four header bytes, so a file that only carries the .mid
        // name fails.
        Assert.Equal(new byte[] { 0x4D, 0x54, 0x68, 0x64 }, File.ReadAllBytes(player.DataSource).Take(4));
        var page = Assert.IsType<iPlayer>(Host.Top(frame));
        ((iPlayerViewModel)page.BindingContext).StopCommand.Execute(null);
        Assert.False(player.IsPlaying);
        Assert.True(player.IsReleased);
    }

    [Fact]
    public void AfterThePlayerIsClosedTheEditorShowsItsOwnCompileError()
    {
        var (frame, editor, vm) = OpenEditor("DoQupu(11, 4, '1 2 3')");
        var before = MediaPlayer.Created.Count;
        vm.CodeCommand.Execute("Play");
        NextPlayer(before);
        // Back on the frame closes the player page; the wait ensures the editor is on top before
        // the next step.
        frame.SendBackButtonPressed();
        Host.Until(() => Host.Top(frame) == editor);

        // The missing parenthesis makes compiling fail. The error must appear on the editor's own
        // model and open no player page, even though a player page was open before.
        vm.CurCode = "DoQupu(11, 4, '1 2 3'";
        vm.CodeCommand.Execute("Play");
        Host.Until(() => vm.IsMsgVisible);
        Assert.Contains("chunk", vm.Msg);
        Assert.Same(editor, Host.Top(frame));
    }

    [Fact]
    public void PlayerOpenedWithAPieceCompilesItOrDownloadsItsFile()
    {
        Host.StartToFrame();
        var before = MediaPlayer.Created.Count;
        MidiFun.Logic.App.NavParameter = new DataHelper.CodeItem { code = "DoQupu(11, 4, '5')" };
        // Building the page consumes NavParameter and sets it to null, so a later page does not
        // reuse the piece.
        new iPlayer();
        Assert.Null(MidiFun.Logic.App.NavParameter);
        Assert.EndsWith(".mid", NextPlayer(before).DataSource);

        var (frame, _, vm) = OpenEditor("DoQupu(11, 4, '5')");
        before = MediaPlayer.Created.Count;
        // The mid file is fetched through the service behind http_proxy. Its bytes must equal
        // data/demo.mid beside the tests.
        vm.GoPlayMidCommand.Execute(new DataHelper.MidItem { url = "http://codeshare.example/App_Apps/Health/demo.mid" });
        var player = NextPlayer(before);
        Assert.Equal(File.ReadAllBytes(Path.Combine(System.AppContext.BaseDirectory, "data", "demo.mid")), File.ReadAllBytes(player.DataSource));
        Assert.IsType<iPlayer>(Host.Top(frame));
    }

    [Fact]
    public void PlayerShowsEachFailedLoadAndStillStopsWhatPlaysNext()
    {
        Host.StartToFrame();
        var vm = (iPlayerViewModel)new iPlayer().BindingContext;
        var missing = Path.Combine(Host.Home, "none.mid");
        // Two failed loads in a row must keep the message shown. A later piece must still play,
        // and Stop must still release it.
        vm.PlayCommand.Execute(missing);
        vm.PlayCommand.Execute(missing);
        Assert.True(vm.IsMsgVisible);

        var before = MediaPlayer.Created.Count;
        vm.GoPlayCommand.Execute(new DataHelper.CodeItem { code = "DoQupu(11, 4, '1')" });
        var player = NextPlayer(before);
        vm.StopCommand.Execute(null);
        Assert.True(player.IsReleased);
        Assert.False(player.IsPlaying);
    }

    [Fact]
    public void AnotherPieceShowsItsTitleAndCode()
    {
        var (_, editor, vm) = OpenEditor("DoQupu(11, 4, '1')");
        // Replacing the whole item must refresh both the title label and the myEditor text.
        vm.CurCodeItem = new DataHelper.CodeItem { title = "换曲", code = "DoQupu(24, 4, '2')" };
        Assert.Contains("换曲", editor.Descendants().OfType<Label>().Select(l => l.Text));
        Assert.Equal("DoQupu(24, 4, '2')", Host.Find<myEditor>(editor).Text);
    }

    [Fact]
    public void ShareHandsTheMidFileOnOrShowsWhyNot()
    {
        var (_, _, vm) = OpenEditor("DoQupu(11, 4, '1')");
        // Share.Requests records each share; counting first isolates this test's request.
        var before = Share.Requests.Count;
        vm.CodeCommand.Execute("Share");
        Host.Until(() => Share.Requests.Count > before);
        var shared = Share.Requests.Last().File;
        Assert.Equal("audio/mid", shared.ContentType);
        Assert.True(File.Exists(shared.FullPath));

        // Broken code must show the compile message and add no share request, so the count stays
        // at before + 1.
        vm.CurCode = "DoQupu(";
        vm.CodeCommand.Execute("Share");
        Host.Until(() => vm.IsMsgVisible);
        Assert.Contains("chunk", vm.Msg);
        Assert.Equal(before + 1, Share.Requests.Count);
    }

    [Fact]
    public void FontSizeStepsByOneWithinEightToTwentyFour()
    {
        var (_, _, vm) = OpenEditor("");
        // The bounds clamp: 23 stepped up twice gives 24, not 25, and 9 stepped down twice gives
        // 8, not 7.
        vm.FontSize = 23;
        vm.FontSizeCommand.Execute("+");
        vm.FontSizeCommand.Execute("+");
        Assert.Equal(24, vm.FontSize);
        vm.FontSize = 9;
        vm.FontSizeCommand.Execute("-");
        vm.FontSizeCommand.Execute("-");
        Assert.Equal(8, vm.FontSize);
    }

    [Fact]
    public void RoutesOpenTheirPagesAndBackFromTheEditorGoesToTheList()
    {
        var frame = Host.StartToFrame();
        var before = MediaPlayer.Created.Count;
        // RouteNav takes a shell route plus a piece. Back from the player route is expected to
        // return to the //dongtai route.
        MidiFun.Logic.App.RouteNav("//iplayer", new DataHelper.CodeItem { code = "DoQupu(11, 4, '1')" });
        Host.Until(() => frame.CurrentPage is iPlayer);
        NextPlayer(before);
        frame.SendBackButtonPressed();
        Host.Until(() => frame.CurrentState.Location.OriginalString == "//dongtai");

        var piece = new DataHelper.CodeItem { title = "路由", code = "DoQupu(24, 4, '3')" };
        // The query part is expected to be dropped from the location. The editor built for the
        // route must receive the same piece instance.
        MidiFun.Logic.App.RouteNav("//edit?name=q", piece);
        Host.Until(() => frame.CurrentState.Location.OriginalString == "//edit");
        var editor = (MidiFun.Editor)((IShellContentController)frame.CurrentItem.CurrentItem.CurrentItem).GetOrCreateContent();
        Assert.Same(piece, ((EditorViewModel)editor.BindingContext).CurCodeItem);

        // Back from the editor route must be handled and must land on Index.
        Assert.True(frame.SendBackButtonPressed());
        Host.Until(() => frame.CurrentState.Location.OriginalString == "//dongtai");
        Assert.IsType<Index>(frame.CurrentPage);
    }
}
