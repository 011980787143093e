/*
 * Checks the two lists served by the code-share service (tabs 0 and 1), publishing, and the lists'
 * behaviour with the service down. Published tops the service up through DataHelper until its
 * count reaches the wanted number. The tab models are reached as dynamic because both expose List,
 * HasMore, MoreCommand, RefreshCommand and IsRefreshing.
 */
using System.Linq;
using System.Threading.Tasks;
using Android.Media;
using MidiFun;
using MidiFun.Logic;
using Plugin.Toast;
using Xamarin.Forms;
using Xunit;

public class ListTests
{
    static async Task<int> Published(int atLeast)
    {
        // The test takes the service's total from the list's Capacity, not from the items
        // returned.
        var total = (await DataHelper.GetList(0, 10)).Capacity;
        // Publishes one piece per missing count and returns the total. The total may exceed
        // atLeast if earlier tests published more.
        for (; total < atLeast; total++)
            Assert.True(await DataHelper.PubCodeAsync("曲" + total, "DoQupu(11, 4, '1')", "作者", "qq"));
        return total;
    }

    [Theory]
    [InlineData(0)]
    [InlineData(1)]
    public async Task ListsLoadPagesRefreshAndAppendMore(int tab)
    {
        // Twenty-five pieces give at least three pages of ten.
        var total = await Published(25);
        var page = Host.Content(Host.StartToFrame(), tab);
        dynamic vm = page.BindingContext;
        Host.Until(() => vm.List.Count == 10);
        Assert.True(vm.HasMore);

        // Each More call appends up to ten items. With 25 pieces the count goes 10, 20, 25, and
        // then HasMore turns false.
        for (var shown = 10; vm.HasMore; shown = System.Math.Min(shown + 10, total))
        {
            vm.MoreCommand.Execute(null);
            Host.Until(() => vm.List.Count == System.Math.Min(shown + 10, total));
        }
        Assert.Equal(total, vm.List.Count);
        var titles = Enumerable.Select((System.Collections.Generic.IEnumerable<DataHelper.CodeItem>)vm.List, (System.Func<DataHelper.CodeItem, string>)(i => i.title)).ToList();
        // Distinct titles show that no page repeats items from another.
        Assert.Equal(total, titles.Distinct().Count());

        // Refresh must cut the list back to the first ten, in the same order as before.
        vm.IsRefreshing = true;
        vm.RefreshCommand.Execute(null);
        Host.Until(() => !vm.IsRefreshing);
        Assert.Equal(10, vm.List.Count);
        Assert.Equal(titles.Take(10), Enumerable.Select((System.Collections.Generic.IEnumerable<DataHelper.CodeItem>)vm.List, (System.Func<DataHelper.CodeItem, string>)(i => i.title)));
    }

    [Fact]
    public async Task WithTheServiceDownListsStayEmptyAndStopRefreshing()
    {
        await CodeShareServer.StopAsync();
        try
        {
            // Fresh models are used so that a failing load starts from an empty list. It must
            // leave the list empty, HasMore false and refreshing off.
            foreach (var vm in new dynamic[] { new IndexViewModel(), new TopViewModel() })
            {
                vm.IsRefreshing = true;
                vm.RefreshCommand.Execute(null);
                Host.Until(() => !vm.IsRefreshing);
                Assert.Empty(vm.List);
                Assert.False(vm.HasMore);
            }
        }
        finally
        {
            // Restarted on the same address, because http_proxy already points there.
            await CodeShareServer.StartAsync(Host.Service);
        }
    }

    [Fact]
    public async Task PublishSendsThePieceOnlyWhenItCompilesHasATitleAndASignature()
    {
        await Published(1);
        var frame = Host.StartToFrame();
        ((MineViewModel)Host.Content(frame, 2).BindingContext).PageNavCommand.Execute("Editor");
        var vm = (EditorViewModel)Host.Top(frame).BindingContext;
        var total = (await DataHelper.GetList(0, 10)).Capacity;
        // Forms.Shown records alerts; clearing it makes the counts below this test's own.
        Forms.Shown.Clear();

        // Broken code is expected to give two alerts, the second carrying the error text.
        vm.PubCodeCommand.Execute("DoQupu(");
        Host.Until(() => Forms.Shown.Count == 2);
        Assert.Equal("投稿错误: 提交的内容有错误！请检查...", Forms.Shown[1]);

        // An empty signature is expected to alert and then open the signature page.
        Host.Sign("", "");
        vm.PubCodeCommand.Execute("DoQupu(11, 4, '1')");
        Host.Until(() => Host.Top(frame) is Uinfo);
        Assert.Equal("投稿错误: 未完善签名信息，将前往设置", Forms.Shown.Last());

        Host.Sign("小明", "qq123");
        // AnswerPrompt supplies the prompt's reply. A blank name must be rejected with a toast,
        // and the null reset afterwards keeps later tests from getting answers.
        Forms.AnswerPrompt = p => " ";
        vm.PubCodeCommand.Execute("DoQupu(11, 4, '1')");
        Host.Until(() => CrossToastPopUp.Shown.LastOrDefault() == "投稿错误：名称不能为空");
        Forms.AnswerPrompt = p => "新作";
        vm.PubCodeCommand.Execute("DoQupu(11, 4, '2')");
        Host.Until(() => Forms.Shown.Last().StartsWith("投稿成功"));
        Forms.AnswerPrompt = null;

        var list = await DataHelper.GetList(0, 10);
        // The new piece must come first, with the signature's name as publisher.
        Assert.Equal(total + 1, list.Capacity);
        Assert.Equal(("新作", "小明", "DoQupu(11, 4, '2')"), (list[0].title, list[0].publisher, list[0].code));
    }

    [Theory]
    [InlineData(0)]
    [InlineData(1)]
    public async Task TappingAPieceOpensTheEditorAndItsButtonPlaysIt(int tab)
    {
        await Published(1);
        var frame = Host.StartToFrame();
        var page = Host.Content(frame, tab);
        dynamic vm = page.BindingContext;
        Host.Until(() => vm.List.Count > 0);
        var list = Host.Find<ListView>(page);
        // Captured before the tap, so Assert.Same can check that the editor gets this very item.
        DataHelper.CodeItem first = vm.List[0];

        ((IListViewController)list).NotifyRowTapped(0, null);
        Host.Until(() => Host.Top(frame) is MidiFun.Editor);
        Assert.Same(first, ((EditorViewModel)Host.Top(frame).BindingContext).CurCodeItem);

        var before = MediaPlayer.Created.Count;
        // The button in the first row's cell must open the player and start playback.
        var cell = (ViewCell)list.TemplatedItems[0];
        Host.Tap(Host.Find<Button>(cell.View));
        Host.Until(() => Host.Top(frame) is iPlayer && MediaPlayer.Created.Count > before && MediaPlayer.Created.Last().IsPlaying);
    }
}
