/*
 * Shows a player page without a navigation bar, bound to a new iPlayerViewModel that immediately
 * plays any pending navigation parameter.
 */
using MidiFun.Logic;
using Xamarin.Forms;
using Xamarin.Forms.Xaml;

namespace MidiFun
{
	[XamlCompilation(XamlCompilationOptions.Compile)]
	public partial class iPlayer : ContentPage
	{
		public iPlayer()
		{
			InitializeComponent();
			NavigationPage.SetHasNavigationBar(this, false);
			var player = new iPlayerViewModel();
			this.BindingContext = player;
			if (Logic.App.NavParameter != null)
			{
				player.GoPlayCommand.Execute(Logic.App.NavParameter);
				// Clearing it means the next iPlayer page finds null and does not replay the same
				// parameter.
				Logic.App.NavParameter = null;
			}
		}
	}
}
