/*
 * Hosts a web page whose view model drives navigation; the static App.PageNavParameter hands a
 * target from one Browser to the next one's constructor. Links that are not http or https never
 * load in the web view: the editor scheme opens an Editor modal with clipboard text, and other
 * schemes go to the system launcher.
 */
using MidiFun.Logic;
using System;
using Xamarin.Essentials;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Browser : ContentPage
    {
        public Command<string> PageNavCommand { get; set; }
        public Browser()
        {
            InitializeComponent();
            NavigationPage.SetHasNavigationBar(this, false);

            var VM = new BrowserViewModel();
            VM.WebView = ww;
            BindingContext = VM;
            if (App.PageNavParameter != null)
            {
                VM.NavCommand.Execute(App.PageNavParameter);
                // Cleared so later Browser instances do not replay the same target.
                App.PageNavParameter = null;
            }
        }

        protected override bool OnBackButtonPressed()
        {
            var VM = (BrowserViewModel)BindingContext;
            try
            {
                // A true result means the view model handled the back press; exceptions fall
                // through to default back handling.
                if ((bool)VM.DoBack.DynamicInvoke())
                {
                    return true;
                }
            }
            catch { }

            return base.OnBackButtonPressed();
        }

        private void Nav(object sender, EventArgs e)
        {
            var t = (BindableObject)sender;
            if (t.BindingContext.ToString().StartsWith("Browser://"))
            {
                App.PageNavParameter = t.BindingContext.ToString().Substring(10);
                var page = new Browser();
                Navigation.PushAsync(page);
            }
        }

        private async void ww_Navigating(object sender, WebNavigatingEventArgs e)
        {
            if (!e.Url.StartsWith("http:") && !e.Url.StartsWith("https:"))
            {
                if (e.Url.StartsWith("midifun-editor:"))
                {
                    // Set before the first await, because the event returns to the web view at
                    // that point.
                    e.Cancel = true;
                    var code = new DataHelper.CodeItem() { title = "试听", code = await Clipboard.GetTextAsync() };
                    MidiFun.Logic.App.NavParameter = code;

                    await Navigation.PushModalAsync(new Editor());
                }
                else
                {
                    try
                    {
                        e.Cancel = true;
                        await Launcher.OpenAsync(e.Url);
                    }
                    catch { }
                }
            }
        }
    }
}
