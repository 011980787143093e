/*
 * Builds the code editor page around an EditorViewModel. An item left in
 * MidiFun.Logic.App.NavParameter is loaded into the view model and then cleared. String commands
 * from the view model open the Browser, iPlayer or Uinfo pages as modals. Code actions pass
 * codeTxb's current text to the matching view-model command, while word wrap and undo act directly
 * on the text box.
 */
using System;
using MidiFun.Logic;
using Plugin.Toast;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;


namespace MidiFun
{
  [QueryProperty("Name", "name")]
  [XamlCompilation(XamlCompilationOptions.Compile)]  
  public partial class Editor : ContentPage
  {
    public Editor()
    {
      InitializeComponent();        

      NavigationPage.SetHasNavigationBar(this, false);
      var vm = new EditorViewModel(this);

      // NavParameter is cleared right after it is read, so a later Editor does not load the same
      // item again.
      if(MidiFun.Logic.App.NavParameter != null)
      {
        vm.CurCodeItem = (MidiFun.Logic.DataHelper.CodeItem)MidiFun.Logic.App.NavParameter;
        MidiFun.Logic.App.NavParameter = null;

      }        

      vm.PageNavCommand = new Command<string>(async p =>
     {
       if(p.StartsWith("Browser://"))
       {
         App.PageNavParameter = p.Substring(10);
         Browser page = new Browser();
         await Navigation.PushModalAsync(page, false);
       }
       else if(p == "iPlayer")
       {
         await Navigation.PushModalAsync(new iPlayer());
       }
       else if (p == "Uinfo")
       {
         await Navigation.PushModalAsync(new Uinfo());
       }

     });

      vm.ShowToastCommand = new Command<string>(p =>
     {
       CrossToastPopUp.Current.ShowCustomToast(p, "#00B564", "#ffffff", Plugin.Toast.Abstractions.ToastLength.Long);
     });
      // The text is read when the command runs, so Play, Save, Pub and Share always get the
      // editor's current contents, not a copy taken when the page was built.
      vm.CodeCommand = new Command<string>(p =>
     {
       switch(p)
       {
         case "Play":
           vm.GoPlayCommand.Execute(codeTxb.Text);
           break;
         case "Save":
           vm.SaveCodeCommand.Execute(codeTxb.Text);
           break;
         case "Pub":
           vm.PubCodeCommand.Execute(codeTxb.Text);
           break;
         case "Share":
           vm.ShareMidCommand.Execute(codeTxb.Text);
           break;
         case "WordWrap":
           codeTxb.WordWrap = !codeTxb.WordWrap;
           break;
         case "Undo":
           // The null-conditional call means Undo does nothing when the text box has no undo
           // handler set.
           codeTxb.UnDo?.Invoke();
           break;
       }
     });

      BindingContext = vm;

    }
    async void iPlayerButton_Clicked(object sender, EventArgs e)
    {
      await Navigation.PushModalAsync(new iPlayer());
      // NavParameter is cleared only after the iPlayer page has been pushed.
      MidiFun.Logic.App.NavParameter = null;
    }
  }
}
