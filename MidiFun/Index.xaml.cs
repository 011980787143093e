/*
 * Code-behind for a page bound to an IndexViewModel, which it also stores in Logic.App.IndexModel.
 * It opens the Browser, Editor and iPlayer pages modally, passing each its input through static
 * App fields instead of constructor arguments. Back presses go to the view model first.
 */
using System;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Index : ContentPage
    {
        public Index()
        {
            InitializeComponent();
            NavigationPage.SetHasNavigationBar(this, false);
            var VM = new MidiFun.Logic.IndexViewModel();
            VM.PageNavCommand = new Command<string>(async (p) =>
            {
                if (p.StartsWith("Browser://"))
                {
                    App.PageNavParameter = p.Substring(10);
                    var page = new Browser();
                    await Navigation.PushModalAsync(page,false);
                }
            });
            Logic.App.IndexModel = VM;
            this.BindingContext = VM;
        }

        async void ItemsListView_ItemTapped(object sender, ItemTappedEventArgs e)
        {
            MidiFun.Logic.App.NavParameter = e.Item as Logic.DataHelper.CodeItem;
            await Navigation.PushModalAsync(new Editor());
        }

        protected override bool OnBackButtonPressed()
        {
            // DoBack returning true means the view model handled the press and the platform does
            // not navigate back.
            if ((bool)(((Logic.IndexViewModel)this.BindingContext).DoBack.DynamicInvoke()))
                return true;
            else
                return base.OnBackButtonPressed();
        }

        async void  iPlayerButton_Clicked(System.Object sender, System.EventArgs e)
        {
            Logic.App.NavParameter =((VisualElement)sender).BindingContext;
            await Navigation.PushModalAsync(new iPlayer());
            // Cleared once the push completes, so the parameter is available only until then.
            Logic.App.NavParameter = null;
        }
    }
}
