/*
 * Checks the signature page, the local store of the user's own pieces, and the Mine tab. The
 * signature is kept as config.xml in MyDocuments. Own pieces live in the MineCodes table of db.v1
 * under LocalApplicationData, reached through DataHelper. The store lasts across tests in one run,
 * so tests read current counts first instead of assuming an empty store.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading.Tasks;
using MidiFun;
using MidiFun.Logic;
using Plugin.Toast;
using Xamarin.Forms;
using Xunit;

public class MineTests
{
    /// <summary>
    /// The file the signature page saves to, as the first test checks through its contents.
    /// </summary>
    static string ConfigFile => Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "config.xml");

    [Fact]
    public void SignatureShowsEditsAndSavesNameAndContact()
    {
        Host.StartToFrame();
        // Deleting it makes the new page start with an empty name and contact.
        File.Delete(ConfigFile);
        var page = new Uinfo();
        var vm = (UinfoViewModel)page.BindingContext;
        Assert.Equal(("", ""), (vm.Uname, vm.Contact));

        var edit = Host.Find<Button>(page, b => b.Command == vm.ShowHideEditPanelCommand);
        Host.Tap(edit);
        Assert.True(vm.IsEditPanelVisible);
        // The first Entry is the name and the second the contact, in page order.
        var entries = page.Descendants().OfType<Entry>().ToList();
        entries[0].Text = "小红";
        entries[1].Text = "qq456";
        Host.Tap(Host.Find<Button>(page, b => b.Command == vm.SaveCommand));
        Assert.False(vm.IsEditPanelVisible);

        // A second page must read the saved values back.
        var again = (UinfoViewModel)new Uinfo().BindingContext;
        Assert.Equal(("小红", "qq456"), (again.Uname, again.Contact));
        Assert.Contains("小红", File.ReadAllText(ConfigFile));
    }

    [Fact]
    public async Task SaveStoresThePieceOnlyWithANameAndASignature()
    {
        var frame = Host.StartToFrame();
        ((MineViewModel)Host.Content(frame, 2).BindingContext).PageNavCommand.Execute("Editor");
        var vm = (EditorViewModel)Host.Top(frame).BindingContext;
        var count = await DataHelper.GetMineCount();

        Host.Sign("", "");
        vm.SaveCodeCommand.Execute("DoQupu(11, 4, '1')");
        Host.Until(() => Host.Top(frame) is Uinfo);
        Assert.Equal("保存出问题了: 未完善签名信息，将前往设置", Forms.Shown.Last());

        Host.Sign("小明", "qq123");
        // An empty name must be rejected with a toast.
        Forms.AnswerPrompt = p => "";
        vm.SaveCodeCommand.Execute("DoQupu(11, 4, '1')");
        Host.Until(() => CrossToastPopUp.Shown.LastOrDefault() == "保存错误：名称不能为空");
        // Only the prompt prefilled with the editor's title gets a name; any other prompt gets
        // null.
        Forms.AnswerPrompt = p => p.InitialValue == vm.Title ? "我的曲" : null;
        vm.SaveCodeCommand.Execute("DoQupu(11, 4, '2')");
        Host.Until(() => DataHelper.GetMineCount().Result == count + 1);
        Forms.AnswerPrompt = null;

        var saved = (await DataHelper.GetMineList(1, 1000)).Single(i => i.code == "DoQupu(11, 4, '2')");
        Assert.Equal(("我的曲", "小明"), (saved.title, saved.publisher));
        // The stamp must be 14 characters long and begin with today's date as yyyyMMdd.
        Assert.Equal(DateTime.Now.ToString("yyyyMMdd"), saved.pubtime.Substring(0, 8));
        Assert.Equal(14, saved.pubtime.Length);
    }

    [Fact]
    public async Task SavingAStoredPieceAgainUpdatesIt()
    {
        var item = new DataHelper.CodeItem { title = "旧", code = "DoQupu(1, 4, '1')", pubtime = "20260101000000" };
        // After the first add, item.id identifies the row. Adding the same item again must update
        // that row, leaving the count unchanged.
        Assert.True(await DataHelper.AddMineList(item));
        var count = await DataHelper.GetMineCount();
        item.title = "新";
        Assert.True(await DataHelper.AddMineList(item));

        Assert.Equal(count, await DataHelper.GetMineCount());
        Assert.Equal("新", (await DataHelper.GetMineList(1, 1000)).Single(i => i.id == item.id).title);
    }

    [Fact]
    public async Task MineListsNewestFirstPagesRefreshesDropsAndOpens()
    {
        // Fills the store to 25 pieces with rising pubtime values, so newest-first order can be
        // checked.
        for (var i = await DataHelper.GetMineCount(); i < 25; i++)
            await DataHelper.AddMineList(new DataHelper.CodeItem { title = "作品" + i, code = "DoQupu(1, 4, '1')", pubtime = (20250101000000 + i).ToString() });
        var total = await DataHelper.GetMineCount();
        var frame = Host.StartToFrame();
        var page = (Mine)Host.Content(frame, 2);
        var vm = (MineViewModel)page.BindingContext;
        // Mine shows 20 per page, unlike the server lists' 10.
        Host.Until(() => vm.List.Count == 20);
        Assert.True(vm.HasMore);
        Assert.Equal((await DataHelper.GetMineList(1, 1000)).Take(20).Select(i => i.id), vm.List.Select(i => i.id));
        Assert.Equal(vm.List.OrderByDescending(i => i.pubtime), vm.List);

        vm.MoreCommand.Execute(null);
        Host.Until(() => vm.List.Count == total);
        Assert.False(vm.HasMore);
        Assert.Equal(total, vm.List.Select(i => i.id).Distinct().Count());

        vm.RefreshCommand.Execute(null);
        Host.Until(() => vm.List.Count == 20 && !vm.IsRefreshing);

        var dropped = vm.List[3];
        // Dropping must remove the item both from the shown list and from the store.
        vm.DropCommand.Execute(dropped);
        Host.Until(() => vm.List.Count == 19);
        Assert.DoesNotContain(dropped, vm.List);
        Assert.Equal(total - 1, await DataHelper.GetMineCount());

        ((IListViewController)Host.Find<ListView>(page)).NotifyRowTapped(0, null);
        Host.Until(() => Host.Top(frame) is MidiFun.Editor);
        Assert.Same(vm.List[0], ((EditorViewModel)Host.Top(frame).BindingContext).CurCodeItem);
    }

    [Fact]
    public async Task ARefreshWhoseStoreFailsStopsAndSaysWhy()
    {
        // Touching the store first makes sure the database and its table exist before the rename.
        await DataHelper.GetMineCount();
        using var db = new SQLite.SQLiteConnection(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "db.v1"));
        // With the table renamed, store queries fail; the finally block renames it back for later
        // tests.
        db.Execute("alter table MineCodes rename to MineCodesAway");
        try
        {
            var vm = (MineViewModel)Host.Content(Host.StartToFrame(), 2).BindingContext;
            vm.IsRefreshing = true;
            vm.RefreshCommand.Execute(null);
            // A failed refresh must end refreshing and show a message.
            Host.Until(() => !vm.IsRefreshing && vm.IsMsgVisible);
        }
        finally
        {
            db.Execute("alter table MineCodesAway rename to MineCodes");
        }
    }
}
