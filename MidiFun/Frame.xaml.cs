/*
 * Sets up the app's shell. It registers routes, creates a FrameViewModel that serves as this
 * shell's binding context and is shared through App.FrameModel, lets that view model intercept the
 * back button, and opens pages modally from the buttons.
 */
using System;
using MidiFun.Logic;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

using Xamarin.Essentials;
using Plugin.Toast;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class Frame : Shell
    {
        public Frame()
        {
            InitializeComponent();
            Routing.RegisterRoute("//index", typeof(Index));
            Routing.RegisterRoute("//iplayer", typeof(iPlayer));
            var FrameViewModel = new FrameViewModel(this);
            BindingContext = FrameViewModel;
            MidiFun.Logic.App.FrameModel = FrameViewModel;
        }

        protected override bool OnBackButtonPressed()
        {
            // Returning true when DoBack reports it handled the press skips the shell's default
            // back navigation.
            if ((bool)((MidiFun.Logic.FrameViewModel)this.BindingContext).DoBack.DynamicInvoke())
            {
                return true;
            }
            else
            {
                return base.OnBackButtonPressed();
            }
        }

        async void iPlayerButton_Clicked(object sender, EventArgs e)
        {
            await Navigation.PushModalAsync(new iPlayer());
            // Runs only after the modal push completes, so NavParameter is cleared once iPlayer is
            // shown.
            MidiFun.Logic.App.NavParameter = null;
        }
        async void Uinfo_Button_Clicked(object sender, EventArgs e)
        {
            await Navigation.PushModalAsync(new Uinfo());
        }

        async void ChatButton_Clicked(object sender, EventArgs e)
        {
            await Navigation.PushModalAsync(new Chat());
        }

        async void AboutButton_Clicked(object sender, EventArgs e)
        {
            // Opens the same Uinfo page as the Uinfo button.
            await Navigation.PushModalAsync(new Uinfo());
        }
    }
}
