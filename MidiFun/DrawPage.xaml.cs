/*
 * Builds the drawing page: a DrawingViewModel is bound as the page's context, and drawing events
 * from drawView are passed to it. Each finished drawing becomes a MusicPicture with its dot layout
 * stored as JSON text. Start and end points are shown as toasts, and string commands close the
 * modal page or pass "bCallBack" to App.Model.WebCall.
 */
using MidiFun.Logic;
using Plugin.Toast;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
  [XamlCompilation(XamlCompilationOptions.Compile)]
  public partial class DrawPage : ContentPage
  {
    public DrawPage()
    {
      InitializeComponent();

      NavigationPage.SetHasNavigationBar(this, false);
      var vm = new DrawingViewModel(this);
      // Only "close" has an effect here, popping this page off the modal stack.
      vm.PageNavCommand = new Command<string>(async p =>
     {
       if (p == "close")
       {
         await Navigation.PopModalAsync();
       }
     });

      // The handler runs each time the drawn image changes, so every change adds a new picture to
      // the view model.
      drawView.DrawingImageChanged += async (s, e) =>
       {
         MusicPicture musicPictureSerialized = new MusicPicture()
         {
           BackgroundColor = e.BackgroundColor,
           // 2D array of Ints does not serialize well.
           DotLayout = Newtonsoft.Json.JsonConvert.SerializeObject(e.DotLayout),

         };
         vm.AddPicture(musicPictureSerialized);
      };

      drawView.DrawingStarted += (s, e) =>
      {
        vm.ToastShow(string.Format("StartPoint: {0},{1}", e.StartPoint.X, e.StartPoint.Y));
      };

      drawView.DrawingEnded += (s, e) =>
      {
        vm.ToastShow(string.Format("EndPoint: {0},{1}", e.EndPoint.X, e.EndPoint.Y));
      };

      // A "close" value does nothing in this command, and values other than "bCallBack" are
      // ignored.
      vm.CloseCmd = new Command<string>((p) =>
      {
        if (p == "close")
        {
        }
        else if (p == "bCallBack")
        {
          App.Model.WebCall(p);
        }

      });

      BindingContext = vm;
    }

    void MenuItem_Clicked(System.Object sender, System.EventArgs e)
    {
    }

  }
}
