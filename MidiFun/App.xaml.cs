/*
 * Picks the first page by whether a "FirstLaunch" marker file exists in local app data. On start
 * it resets the shared message preferences and, when an account id is stored, logs in with the
 * stored id and password. Static members hold navigation parameters and the shared model.
 */
using MidiFun.Logic.Converters;
using System;
using System.IO;
using Xamarin.Essentials;
using Xamarin.Forms;
using Xamarin.Forms.PlatformConfiguration;
using Xamarin.Forms.PlatformConfiguration.AndroidSpecific;
using Xamarin.Forms.Xaml;
using Application = Xamarin.Forms.Application;

namespace MidiFun
{
	public partial class App : Application
	{
		public static object MainActivity;
		public static object PageNavParameter = null;
		public static object NavParameter { set; get; }
		public static Logic.ModelView Model { set; get; }

		public App()
		{
			// Resize shrinks the Android window when the soft keyboard opens, so input fields stay
			// visible.
			Application.Current.On<Xamarin.Forms.PlatformConfiguration.Android>().UseWindowSoftInputModeAdjust(WindowSoftInputModeAdjust.Resize);

			InitializeComponent();
			// Only the marker file's existence matters; its contents are never read.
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
			Preferences.Set("Msg", "welcome");
			Preferences.Set("IsMsgVisible", false);
			// An empty string is the default, so a missing or empty stored id skips login.
			if (Preferences.Get("CurMid", "") != "")
			{
				Command<string> cmd = new Command<string>((string str) =>
				{
					MidiFun.Logic.ModelView.MssonLogin(
						Preferences.Get("CurMid", ""),
						Preferences.Get("CurMpw", "")
					);
				});

				cmd.Execute(Preferences.Get("CurMid", ""));

			}
			else
			{
				// IsMsgVisible stays false here, so this message is stored but not yet flagged as
				// visible.
				Preferences.Set("Msg", "未查询到登录账号，请先登录");
			}

			Preferences.Set("CurMid", Preferences.Get("CurMid", ""));
		}

		protected override void OnSleep()
		{
		}

		protected override void OnResume()
		{
		}
	}
}
