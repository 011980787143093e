/*
 * Shows one code item handed over through the static Logic.App.NavParameter, loads a web comment
 * view keyed by the item's id, and binds a view model whose commands open modal pages or show
 * toasts. NavParameter works as a one-shot handoff slot: this page clears it after reading, and
 * the editor button refills it with the current item before opening the editor.
 */
using MidiFun.Logic;

using System;
using Plugin.Toast;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    [QueryProperty("Name", "name")]
    public partial class Detail : ContentPage
    {
        DetailViewModel vm;
        public Detail()
        {
            InitializeComponent();
            NavigationPage.SetHasNavigationBar(this, false);

            vm = new DetailViewModel(this);
            
            // When no item was handed over, CurCodeItem stays unset and the web view gets no
            // source.
            if(Logic.App.NavParameter!=null)
            {
                vm.CurCodeItem = (DataHelper.CodeItem)Logic.App.NavParameter;
                plwv.Source = new UrlWebViewSource { Url = "http://www.comments-site.example/App_Apps/MidiFun/pinlun.html#" + vm.CurCodeItem.id };
                Logic.App.NavParameter = null;

            }
            
            vm.PageNavCommand = new Command<string>(async (p) => {
                if(p.StartsWith("Browser://"))
                {
                    App.PageNavParameter = p.Substring(10);
                    var page = new Browser();
                    await this.Navigation.PushModalAsync(page, false);
                }
                if (p == "iPlayer")
                {
                    await this.Navigation.PushModalAsync(new iPlayer());
                }
                if (p == "Uinfo")
                {
                    await this.Navigation.PushModalAsync(new Uinfo());
                }
            });

            vm.ShowToastCommand = new Command<string>((p) => {
                CrossToastPopUp.Current.ShowCustomToast(p, "#00B564", "#ffffff", Plugin.Toast.Abstractions.ToastLength.Short);
            });
            

            BindingContext = vm;
            
         }

         private async void iPlayerButton_Clicked(object sender, EventArgs e)
         {
            await this.Navigation.PushModalAsync(new iPlayer());
            // The shared slot is cleared only after the player page has been pushed.
            Logic.App.NavParameter = null;
         }

        private async void EditorButton_Clicked(object sender, EventArgs e)
        {
            Logic.App.NavParameter = vm.CurCodeItem;
            await this.Navigation.PushModalAsync(new Editor());
        }

       
    }
}
