using System;
using MidiFun.Logic;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
  [XamlCompilation(XamlCompilationOptions.Compile)]
  public partial class Browser : ContentPage
  {
    public Command<string> PageNavCommand { get; set; }
    public Browser()
    {
      InitializeComponent();

      NavigationPage.SetHasNavigationBar(this, false);
      var vm = new BrowserViewModel(this);

      browser.Navigating += async (sender, e) =>
       {
         var url = e.Url;
         // Links starting with "@editor" carry a payload after the 7-character prefix, e.g.
         // "@editor123" gives "123".
         if (e.Url.StartsWith("@editor"))
         {
            // The flag is stored as a double with default 1. Only the value 2 lets the payload
            // through.
            if (Xamarin.Essentials.Preferences.Get("iStaff", (double)1) == 2)
            {
              App.NavParameter = e.Url.Substring(7);
              // Popping runs on the main thread because the Navigating handler may resume
              // elsewhere after an await.
              await Device.InvokeOnMainThreadAsync(new Action(() => Navigation.PopModalAsync()));
            }
            else
            {
              // Other users stay on the current page and the link is not loaded.
              e.Cancel = true;
            }          
         }
        else if(e.Url.StartsWith("fun:9688430")){
            // This link never loads. It only triggers the alert or the identity call.
            e.Cancel = true;
            if (Xamarin.Essentials.Preferences.Get("iStaff", (double)1) == 2)
            {
              await DisplayAlert("温馨提示", "您已认证为平台工作人员", "确认");
            }
            else
            {
              App.Model.MyIdentityVal();
            }
         }
       };

      var cmd = new Command<string>((string p) =>
      {
        if (p.ToString() == "close")
        {
          Navigation.PopModalAsync();
        }
        else if (p.ToString() == "reload")
        {
          browser.Reload();
        }
      });

      vm.CloseCmd = cmd;
      vm.BrowserCmd = new Command<string>(p =>
      {
        if (p == "reload")
        {
          browser.Reload();
        }
        else if (p == "openBrowser")
        {
          Device.OpenUri(new Uri(vm.CurURL));
        }
      });

      BindingContext = vm;
    }

  }

}
