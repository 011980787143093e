/*
 * Shows a modal page with no navigation bar, whose view model supplies a back command that closes
 * the page.
 */
using System;
using MidiFun.Logic;
using Xamarin.Essentials;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{

    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Uinfo : ContentPage
    {
        private UinfoViewModel viewModel;

        public Uinfo()
        {
            InitializeComponent();
            NavigationPage.SetHasNavigationBar(this, false);

            // The field and the binding context hold the same view model, and its back command
            // ignores its string argument and pops the modal stack.
            BindingContext = viewModel = new UinfoViewModel
            { 
                PageBackCommand = new Command<string>(async (p) =>
                {
                    await Navigation.PopModalAsync();
                })
            };


        }

        /// <summary>
        /// Does the same pop as the view model's back command.
        /// </summary>
        private async void PageBack(string p)
        {
            await Navigation.PopModalAsync();
        }
    }
}
