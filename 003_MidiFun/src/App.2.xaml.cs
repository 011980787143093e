using Xamarin.Essentials;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;
using MidiFun.Logic;

namespace MidiFun
{
    public partial class App : Application
    {
    public static object NavParameter { set; get; }
      public static string PageNavParameter { set; get; }

    public App()
        {
            InitializeComponent();

            MainPage = new MainPage();
        }

        protected override void OnStart()
        {

         // The message state is reset on every start, so no overlay carries over from a previous
         // run.
         Preferences.Set("Msg", "welcome");
         Preferences.Set("IsMsgVisible", false);
         // Auto-login runs only when a stored account id is non-empty, using the stored password.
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
            // Without a stored account, the message asks the user to log in first.
            Preferences.Set("Msg", "未查询到登录账号，请先登录");
          }

          // Writes the key back, storing an empty string when it was absent.
          Preferences.Set("CurMid", Preferences.Get("CurMid", ""));
        }

        protected override void OnSleep()
        {
            // Handle when your app sleeps
        }

        protected override void OnResume()
        {
            // Handle when your app resumes
        }
    }
}
