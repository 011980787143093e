using MidiFun.Logic.Converters;
using System;
using System.IO;
using Xamarin.Essentials;
using Xamarin.Forms;
using Xamarin.Forms.PlatformConfiguration;
using Xamarin.Forms.PlatformConfiguration.AndroidSpecific;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
	public partial class App : Application
	{
		public static object MainActivity;
		public static object PageNavParameter = null;

		public App()
		{
			// Resize makes the Android window shrink when the soft keyboard opens, so inputs stay
			// visible.
			Application.Current.On<Android>().UseWindowSoftInputModeAdjust(WindowSoftInputModeAdjust.Resize);

			InitializeComponent();
			// The marker file's existence means onboarding already ran; if it is missing (first
			// launch or cleared app data), FirstLaunch is shown instead.
			if (File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "FirstLaunch")) == true)
			{
				MainPage = new Frame();
			}
			else
			{
				MainPage = new FirstLaunch();
			}
		}

		protected override void OnStart()
		{
		}

		protected override void OnSleep()
		{
		}

		protected override void OnResume()
		{
		}
	}
}
