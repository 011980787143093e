/*
 * Builds the chat page: it hides the navigation bar, binds a new ChatViewModel, and scrolls the
 * message list to its last message 500 ms after the page appears or a message arrives. When the
 * page is left, it records the app-wide message count as read.
 */
using MidiFun.Logic;
using System.Linq;
using System.Threading.Tasks;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Chat : ContentPage
    {
        public Chat()
        {
            InitializeComponent();

            NavigationPage.SetHasNavigationBar(this, false);

            var vm = new ChatViewModel();

            this.Appearing += (sender, e) =>
            {
                // ContinueWith runs off the UI thread, so the scroll is posted back to the main
                // thread.
                Task.Delay(500).ContinueWith(t =>
                {
                    Device.BeginInvokeOnMainThread(() =>
                    {
                        //滚动到底部
                        if (vm.Msgs.Count > 0)
                        {
                            msgList.ScrollTo(vm.Msgs.Last(), ScrollToPosition.MakeVisible, true);
                        }
                    });
                });
            };

            // Both callback arguments are ignored, so each received message schedules the same
            // delayed scroll.
            vm.MsgReceivedAction = (tp, s) =>
            {
                Task.Delay(500).ContinueWith(t =>
                {
                    Device.BeginInvokeOnMainThread(() =>
                    {
                        //滚动到底部
                        if (vm.Msgs.Count > 0)
                        {
                            msgList.ScrollTo(vm.Msgs.Last(), ScrollToPosition.MakeVisible, true);
                        }
                    });
                });
            };

            BindingContext = vm;

            this.Disappearing += (sender, e) =>
            {
                // The read count comes from Logic.App.Current.Msgs, not vm.Msgs.
                Logic.App.Current.ReadedMsgCount = Logic.App.Current.Msgs.Count;
            };
        }
    }
}
