/*
 * Routes string keys to modal pages or to the clipboard. The constructor builds an
 * iCenterViewModel whose PageNavCommand decides what to do with each key, then binds the page to
 * it. Tapping a list item sends that item's Url through the command. PageNav holds the same
 * branching as the command.
 */
using System;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using MidiFun.Logic;
using Xamarin.Essentials;
using Plugin.Toast.Abstractions;
using Plugin.Toast;

namespace MidiFun
{
    [XamlCompilation(XamlCompilationOptions.Compile)]
    public partial class iCenter : ContentPage
    {
        /// <summary>
        /// Set once in the constructor; the item-tap handler reaches the command through it.
        /// </summary>
        iCenterViewModel viewModel = null;

        public iCenter()
        {
            InitializeComponent();
            NavigationPage.SetHasNavigationBar(this, false);
            viewModel = new iCenterViewModel()
            {
                PageNavCommand = new Command<string>(async (p) =>
                {
                    // Keys are checked in order and only the first match acts. A key that matches
                    // no branch does nothing. A null key throws at StartsWith.
                    if (p.StartsWith("Browser://"))
                    {
                        App.PageNavParameter = p.Substring(10);
                        Browser sp = new Browser();
                        // Passing false pushes this page without animation, unlike the other
                        // pushes, which use the default.
                        await Navigation.PushModalAsync(sp, false);
                    }
                    else if (p == "iPlayer")
                    {
                        await Navigation.PushModalAsync(new iPlayer());
                    }
                    else if (p == "Editor")
                    {
                        await Navigation.PushModalAsync(new Editor());
                    }
                    else if (p == "Browser")
                    {
                        await Navigation.PushModalAsync(new Browser());
                    }
                    else if (p == "Chat")
                    {
                        await Navigation.PushModalAsync(new Chat());
                    }
                    else if (p == "About")
                    {
                        // The "About" key opens the FirstLaunch page.
                        await Navigation.PushModalAsync(new FirstLaunch());
                    }
                    else if (p == "Uinfo")
                    {
                        await Navigation.PushModalAsync(new Uinfo());
                    }
                    else if (p.StartsWith("Copy:"))
                    {
                        // "Copy:" is 5 characters, so "Copy:12345" puts "12345" on the clipboard.
                        // A short toast with a green background and white text then shows the
                        // copied text.
                        await Clipboard.SetTextAsync(p.Substring(5));
                        CrossToastPopUp.Current.ShowCustomToast("已复制：" + p.Substring(5), "#00B564", "#ffffff", ToastLength.Short);
                    }
                })
            };
            // Set after the view model is fully built, so bindings see PageNavCommand.
            BindingContext = viewModel;
        }

        /// <summary>
        /// Uses the same keys, substring offsets and pushes as PageNavCommand.
        /// </summary>
        async void PageNav(string p)
        {
            if (p.StartsWith("Browser://"))
            {
                App.PageNavParameter = p.Substring(10);
                Browser sp = new Browser();
                await Navigation.PushModalAsync(sp, false);
            }
            else if (p == "iPlayer")
            {
                await Navigation.PushModalAsync(new iPlayer());
            }
            else if (p == "Editor")
            {
                await Navigation.PushModalAsync(new Editor());
            }
            else if (p == "Browser")
            {
                await Navigation.PushModalAsync(new Browser());
            }
            else if (p == "Chat")
            {
                await Navigation.PushModalAsync(new Chat());
            }
            else if (p == "About")
            {
                await Navigation.PushModalAsync(new FirstLaunch());
            }
            else if (p == "Uinfo")
            {
                await Navigation.PushModalAsync(new Uinfo());
            }
            else if (p.StartsWith("Copy:"))
            {
                await Clipboard.SetTextAsync(p.Substring(5));
                CrossToastPopUp.Current.ShowCustomToast("已复制：" + p.Substring(5), "#00B564", "#ffffff", ToastLength.Short);
            }
        }

        void ItemsListView_ItemTapped(object sender, ItemTappedEventArgs e)
        {
            // The cast assumes every tapped item is an iCenterViewModel.myApp. Any other item type
            // throws InvalidCastException.
            viewModel.PageNavCommand.Execute(((iCenterViewModel.myApp)e.Item).Url);

        }

        void Button_Clicked(object sender, EventArgs e) { }
    }
}
