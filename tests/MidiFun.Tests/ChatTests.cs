using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading.Tasks;
using MidiFun;
using MidiFun.Logic;
using MQTTnet;
using Newtonsoft.Json.Linq;
using Xamarin.Forms;
using Xunit;
using LogicApp = MidiFun.Logic.App;

/// <summary>Runs against the chat's broker (mosquitto on this machine, as .ci/run starts it).</summary>
public class ChatTests
{
    /// <summary>
    /// This topic must be the app's chat topic, or neither side sees the other's messages.
    /// </summary>
    const string Topic = "midifun/chat";

    /// <summary>
    /// A fresh GUID client id each call keeps two clients from replacing each other's session on
    /// the broker. Passing a list also subscribes and collects each payload as a string.
    /// </summary>
    static async Task<IMqttClient> Client(List<string> received = null)
    {
        var client = new MqttClientFactory().CreateMqttClient();
        await client.ConnectAsync(new MqttClientOptionsBuilder().WithTcpServer("127.0.0.1", 1883).WithClientId(Guid.NewGuid().ToString("N")).Build());
        if (received != null)
        {
            // The handler runs on the client's own thread while the test polls, so additions are
            // made under a lock on the list.
            client.ApplicationMessageReceivedAsync += e => { lock (received) received.Add(e.ApplicationMessage.ConvertPayloadToString()); return Task.CompletedTask; };
            await client.SubscribeAsync(new MqttTopicFilterBuilder().WithTopic(Topic).Build());
        }
        return client;
    }

    /// <summary>
    /// Serialized with Newtonsoft.Json into the JSON shape the app reads.
    /// </summary>
    static Task Publish(IMqttClient client, object message) =>
        client.PublishStringAsync(Topic, Newtonsoft.Json.JsonConvert.SerializeObject(message));

    static (MidiFun.Frame, Chat, ChatViewModel) OpenChat()
    {
        var frame = Host.StartToFrame();
        // Allows 30 seconds, more than Until's default, for the app's first broker connection.
        Host.Until(() => LogicApp.Current.Mqtt.IsConnected, 30);
        ((iCenterViewModel)Host.Content(frame, 3).BindingContext).PageNavCommand.Execute("Chat");
        // Checked right after Execute with no wait, so Chat must already be pushed when the
        // command returns.
        var chat = Assert.IsType<Chat>(Host.Top(frame));
        return (frame, chat, (ChatViewModel)chat.BindingContext);
    }

    static void Send(Chat chat, string text)
    {
        Host.Find<Xamarin.Forms.Editor>(chat).Text = text;
        Host.Tap(Host.Find<Button>(chat, b => b.Text == "发送"));
    }

    /// <summary>Stops the broker that the run started (the one whose id its conf's pid_file holds), or starts it again.</summary>
    static void Broker(bool run)
    {
        // Walks up from the test output folder until it finds tests/mosquitto.conf. If it reaches
        // the root first, Parent is null and the loop throws.
        var dir = new DirectoryInfo(AppContext.BaseDirectory);
        while (!File.Exists(Path.Combine(dir.FullName, "tests", "mosquitto.conf"))) dir = dir.Parent;
        var conf = Path.Combine(dir.FullName, "tests", "mosquitto.conf");
        if (!run)
        {
            // Single throws unless the conf has exactly one pid_file line. The file it names holds
            // the broker's process id.
            var pidFile = File.ReadLines(conf).Single(l => l.StartsWith("pid_file ")).Substring("pid_file ".Length);
            using var broker = Process.GetProcessById(int.Parse(File.ReadAllText(pidFile)));
            // Checking the name keeps a reused id from killing an unrelated process.
            Assert.Equal("mosquitto", broker.ProcessName);
            broker.Kill();
            return;
        }
        // With -d the broker goes to the background, so WaitForExit returns once it has started.
        Process.Start("mosquitto", $"-c {conf} -d").WaitForExit();
    }

    [Fact]
    public async Task SendPublishesTheTypedTextOnlyWithASignature()
    {
        var received = new List<string>();
        using var other = await Client(received);
        var (_, chat, vm) = OpenChat();
        Host.Sign("小明", "qq123");

        // The padding is expected to be trimmed. The published message carries the signature's
        // name as SenderName and its contact as SenderId.
        Send(chat, " 你好 ");
        Host.Until(() => received.Count == 1);
        var sent = JObject.Parse(received[0]);
        Assert.Equal(("msg", "你好", "小明", "qq123"), ((string)sent["Type"], (string)sent["vh"], (string)sent["SenderName"], (string)sent["SenderId"]));
        var mine = vm.Msgs.Last();
        Assert.Equal(("outgoing", "你好"), (mine.InOutType, mine.vh));
        Assert.Equal("", Host.Find<Xamarin.Forms.Editor>(chat).Text);

        // With an empty signature, sending only adds a local "sys" incoming notice. After a
        // second's wait, the other client must still hold just one message.
        Host.Sign("", "");
        Send(chat, "再见");
        Assert.Equal(("sys", "incoming"), (vm.Msgs.Last().SenderId, vm.Msgs.Last().InOutType));
        Assert.StartsWith("签名信息未完善", vm.Msgs.Last().vh);
        await Task.Delay(1000);
        Assert.Single(received);
        Assert.Single(vm.Msgs, m => m.vh == "你好");
    }

    [Fact]
    public async Task ReceivedMessagesRaiseTheBadgeUntilChatCloses()
    {
        using var other = await Client();
        var frame = Host.StartToFrame();
        Host.Until(() => LogicApp.Current.Mqtt.IsConnected, 30);
        var center = (iCenterViewModel)Host.Content(frame, 3).BindingContext;
        // Unread counts may be left by earlier tests, so the badge is compared against this
        // starting value.
        var unread = center.GlobalNotifyStates.NewMsgCount;

        await Publish(other, new Msg { Id = "other", Type = "msg", vh = "来自别人", SenderName = "别人", SenderHead = "user" });
        Host.Until(() => LogicApp.Current.Msgs.LastOrDefault()?.vh == "来自别人");
        Assert.Equal("incoming", LogicApp.Current.Msgs.Last().InOutType);
        Host.Until(() => center.GlobalNotifyStates.NewMsgCount == unread + 1);

        center.PageNavCommand.Execute("Chat");
        // The newest cell of the chat list must show the received text.
        var shown = ((ViewCell)Host.Find<ListView>(Host.Top(frame)).TemplatedItems.Last()).View;
        Assert.Contains("来自别人", shown.Descendants().OfType<Label>().Select(l => l.Text));
        await frame.Navigation.PopModalAsync();
        // Closing the chat is expected to reset the badge to zero.
        Assert.Equal(0, center.GlobalNotifyStates.NewMsgCount);
    }

    [Fact]
    public async Task AnnouncementsShowOnIndexAndInChat()
    {
        using var other = await Client();
        var (_, _, vm) = OpenChat();
        // Clearing the stored announcement makes the command show the empty-announcement text.
        LogicApp.GlobalAlert = null;
        vm.ShowGongGaoCommand.Execute(null);
        Assert.Equal(("暂无公告！", true), (vm.Msg, vm.IsMsgVisible));
        // Hidden again so that the command's later call must make it visible anew.
        vm.IsMsgVisible = false;

        await Publish(other, new { Type = "alert", Msg = "今晚直播" });
        Host.Until(() => LogicApp.IndexModel.Msg == "今晚直播" && LogicApp.IndexModel.IsMsgVisible);
        Assert.Equal("今晚直播", LogicApp.GlobalAlert);
        // A second announcement while the first shows takes its place.
        await Publish(other, new { Type = "alert", Msg = "改到明晚" });
        Host.Until(() => LogicApp.IndexModel.Msg == "改到明晚" && LogicApp.IndexModel.IsMsgVisible);
        vm.ShowGongGaoCommand.Execute(null);
        Assert.Equal(("改到明晚", true), (vm.Msg, vm.IsMsgVisible));
    }

    [Fact]
    public void ConnectionStateFollowsTheBrokerAndTheChatReconnects()
    {
        // A new helper reports not connected before it has connected.
        Assert.False(new MqttHelper().IsConnected);
        var (_, chat, vm) = OpenChat();
        Host.Sign("小明", "qq123");
        Assert.Equal("聊天服务已连接", vm.GlobalNotifyStates.MqConnectedState);
        try
        {
            // The finally block restarts the broker even if an assert fails, so later tests still
            // have one.
            Broker(false);
            Host.Until(() => vm.GlobalNotifyStates.MqConnectedState == "聊天服务已断开");
            // Sending while disconnected is expected to give a local notice starting with the
            // disconnected text.
            Send(chat, "有人吗");
            Assert.StartsWith("聊天服务已断开", vm.Msgs.Last().vh);
        }
        finally
        {
            Broker(true);
        }
        // Allows 40 seconds because the app must notice the broker and reconnect on its own.
        Host.Until(() => vm.GlobalNotifyStates.MqConnectedState == "聊天服务已连接" && LogicApp.Current.Mqtt.IsConnected, 40);
    }
}
