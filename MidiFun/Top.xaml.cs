/*
 * Code-behind for a page that hides its navigation bar and binds to a TopViewModel. Taps on items
 * pass the tapped item to the next page, either through a route or through the shared
 * Logic.App.NavParameter, before a modal push. Back presses go to the view model first.
 */
using System;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using static MidiFun.Logic.DataHelper;
using MidiFun.Logic;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Top : ContentPage
    {
        public Top()
        {
            InitializeComponent();

            NavigationPage.SetHasNavigationBar(this, false);

            BindingContext = new TopViewModel();
        }

        protected override bool OnBackButtonPressed()
        {
            // DoBack is invoked with no arguments and its result cast to bool. True means the view
            // model handled the press, so the page consumes it.
            if ((bool)((TopViewModel)BindingContext).DoBack.DynamicInvoke())
            {
                return true;
            }
            else
            {
                return base.OnBackButtonPressed();
            }
        }

        private void SharedMidiCodeItem_Tapped(object sender, EventArgs e)
        {
            var bc = ((VisualElement)sender).BindingContext;

            Logic.App.RouteNav("//edit?name=q", (CodeItem)bc);
        }

        private async void ItemsListView_ItemTapped(object sender, ItemTappedEventArgs e)
        {
            Logic.App.NavParameter = (CodeItem)e.Item;
            await this.Navigation.PushModalAsync(new Editor());
        }

        private async void iPlayerButton_Clicked(object sender, EventArgs e)
        {
            Logic.App.NavParameter = ((VisualElement)sender).BindingContext;

            await this.Navigation.PushModalAsync(new iPlayer());

            // The iPlayer page was built at the push while NavParameter still held this value.
            Logic.App.NavParameter = null;
        }
    }
}
