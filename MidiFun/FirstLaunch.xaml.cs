/*
 * Uses an empty marker file in local app data to remember that the main button was pressed, and
 * the constructor hides bpanel when that file exists. The main button creates the file and
 * replaces the app's main page with a new Frame. The other two handlers store an address in
 * App.PageNavParameter and then show a Browser modally.
 */
using System;
using MidiFun;
using static MidiFun.App;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using Xamarin.Essentials;

namespace MidiFun
{
	[XamlCompilation(XamlCompilationOptions.Compile)]
	public partial class FirstLaunch : ContentPage
	{
		public FirstLaunch ()
		{
			InitializeComponent ();
			if (System.IO.File.Exists(
                System.IO.Path.Combine(
                    Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), 
		            "FirstLaunch"
	            )))
			{
				bpanel.IsVisible = false;
			}
		}
		void Button_Clicked(object sender, EventArgs e)
		{
			// Dispose closes the stream that File.Create returns, so only the empty file is left
			// behind.
			System.IO.File.Create(
				System.IO.Path.Combine(
					Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
					"FirstLaunch"
				)).Dispose();
			Application.Current.MainPage = (new Frame());
			this.Navigation.RemovePage(this);
		}
		async void Button_Clicked_Yinsi(object sender, EventArgs e)
		{
            // The address is passed through the static App.PageNavParameter rather than as a
            // Browser argument.
            App.PageNavParameter = "http://www.appsite.example/apps/yybc/yinsizhengce.html";
			Browser page = new MidiFun.Browser();
			await this.Navigation.PushModalAsync(page, false);
		}
		async void Button_Clicked_Xieyi(object sender, EventArgs e)
		{
			App.PageNavParameter = "http://www.appsite.example/apps/yybc/fuwuxieyi.html";
			Browser page = new MidiFun.Browser();
			await this.Navigation.PushModalAsync(page, false);
		}
	}
}
