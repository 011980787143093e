/*
 * Hides the navigation bar, binds the page to a MineViewModel and turns the route strings sent
 * through the view model's PageNavCommand into modal page pushes. A back-button press is first
 * offered to the view model's DoBack delegate. Tapping a list item stores it and opens an Editor,
 * and a swipe action passes the item to the view model's DropCommand.
 */
using MidiFun.Logic;
using Plugin.Toast;
using System;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Mine : ContentPage
    {
        MineViewModel vm;

        public Mine()
        {
            InitializeComponent();

            NavigationPage.SetHasNavigationBar(this, false);
            this.vm = new MineViewModel()
            {
                PageNavCommand = new Command<string>(async (p) =>
                {

                    if (p.StartsWith("Browser://"))
                    {
                        App.PageNavParameter = p.Substring(10);
                        var page = new Browser();

                        await Navigation.PushModalAsync(page, false);
                        return;
                    }
                    // The other routes must match exactly, and a string that matches none does
                    // nothing.
                    if (p == "iPlayer")
                    {
                        await Navigation.PushModalAsync(new iPlayer());
                        return;
                    }
                    if (p == "Editor")
                    {
                        await Navigation.PushModalAsync(new Editor());
                        return;
                    }
                    if (p == "Browser")
                    {
                        await Navigation.PushModalAsync(new Browser());
                        return;
                    }
                    if (p == "Chat")
                    {
                        await Navigation.PushModalAsync(new Chat());
                        return;
                    }
                    if (p == "About")
                    {
                        await Navigation.PushModalAsync(new FirstLaunch());
                        return;
                    }
                    if (p == "Uinfo")
                    {
                        await Navigation.PushModalAsync(new Uinfo());
                        return;
                    }
                })
            };
            this.BindingContext = this.vm;
        }

        protected override bool OnBackButtonPressed()
        {
            // DoBack is called through DynamicInvoke and its result is cast to bool, so true keeps
            // this page and skips the default back handling.
            if ((bool)((MineViewModel)this.BindingContext).DoBack.DynamicInvoke())
            {
                return true;
            }
            return base.OnBackButtonPressed();
        }

        void SharedMidiCodeItem_Tapped(object sender, System.EventArgs e)
        {
            // The CodeItem comes from the tapped element's binding context and is passed along
            // with the route string.
            MidiFun.Logic.App.RouteNav("//edit?name=q", (DataHelper.CodeItem)((Xamarin.Forms.VisualElement)sender).BindingContext);
        }

        async void ItemsListView_ItemTapped(object sender, ItemTappedEventArgs e)
        {
            // The shared NavParameter is set before the Editor is created and pushed.
            MidiFun.Logic.App.NavParameter = (DataHelper.CodeItem)e.Item;
            await Navigation.PushModalAsync(new Editor());
        }

        private void SwipeItem_Invoked(object sender, EventArgs e)
        {
            // The swiped row's CodeItem is taken from the swipe item's binding context.
            this.vm.DropCommand.Execute((DataHelper.CodeItem)((Element)sender).BindingContext);
        }
    }
}
