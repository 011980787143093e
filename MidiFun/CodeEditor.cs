/*
 * Extends the Xamarin.Forms editor with a bindable ICommand property, so a view model can supply a
 * command through data binding.
 */
using System.Windows.Input;
using Xamarin.Forms;

namespace MidiFun
{
    public class CodeEditor : Xamarin.Forms.Editor
    {
        /// <summary>
        /// One-way with a null default, so the command stays null until a binding sets it.
        /// </summary>
        public static readonly BindableProperty EnterCommandProperty =
            BindableProperty.Create("EnterCommand", typeof(ICommand), typeof(CodeEditor), default(ICommand), BindingMode.OneWay);

        public ICommand EnterCommand {
            get { return (ICommand)GetValue(EnterCommandProperty); }
            set { SetValue(EnterCommandProperty, value); }
        }
    }
}
