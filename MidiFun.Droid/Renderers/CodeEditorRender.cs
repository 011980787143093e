/*
 * Android renderer for CodeEditor that replaces the system soft keyboard with a KeyboardView panel
 * at the foot of the activity's content. When an element attaches, it builds a panel and hooks
 * focus, click and touch handlers. Gaining focus rebuilds and shows the panel. Losing focus mutes
 * and hides it, a click shows it again, and a touch is forwarded to the editor by hand. The single
 * live panel is held in mKeyboardView and taken off the page on Dispose.
 */
using Android.Content;
using Xamarin.Forms;
using Xamarin.Forms.Platform.Android;
using AView = Android.Views.View;
using APoint = Android.Graphics.Point;
using ALinearLayout = Android.Widget.LinearLayout;
using ARelativeLayout = Android.Widget.RelativeLayout;
using Android.Widget;
using Xamarin.Forms.PlatformConfiguration.AndroidSpecific;
using AppCompatEditor = Android.Support.V7.Widget.AppCompatEditText;
using Android.InputMethodServices;
using Keyboard = Android.InputMethodServices.Keyboard;
using Android.Graphics;
using Android.Views;
using Android.Views.InputMethods;
using Xamarin.Forms.Platform.Android.FastRenderers;

[assembly: ExportRenderer(typeof(MidiFun.CodeEditor), typeof(MidiFun.Droid.Renderers.CodeEditorRender))]

namespace MidiFun.Droid.Renderers
{
    class CodeEditorRender : EditorRenderer
    {
        /// <summary>
        /// Cast from the renderer's context, which must therefore be an Activity.
        /// </summary>
        Android.App.Activity context;
        /// <summary>
        /// The panel now on the page. It is replaced on every build and on every focus gain.
        /// </summary>
        KeyboardView mKeyboardView;

        public CodeEditorRender(Context context) : base(context)
        {
            this.context = (Android.App.Activity)context;
        }

        protected override void OnElementChanged(ElementChangedEventArgs<Xamarin.Forms.Editor> e)
        {
            base.OnElementChanged(e);
            var oldElement = e.OldElement as CodeEditor;
            var newElement = e.NewElement as CodeEditor;

            // Neither side is a CodeEditor, so nothing is hooked or unhooked.
            if (oldElement == null && newElement == null)
                return;

            if (e.NewElement != null)
            {
                CreateCustomKeyboard();
                // The click and touch handlers below use mKeyboardView, which the call above has
                // just set.
                this.Control.FocusChange += Control_FocusChange;
                this.Control.Click += EditText_Click;
                this.Control.Touch += EditText_Touch;


            }
            if (e.OldElement != null)
            {
                this.Control.FocusChange -= Control_FocusChange;
                this.Control.Click -= EditText_Click;
                this.Control.Touch -= EditText_Touch;

            }
        }

        void Control_FocusChange(object sender, Android.Views.View.FocusChangeEventArgs e)
        {
            // A null text becomes empty before the panel starts sending keys.
            if (Control.Text == null)
                Control.Text = string.Empty;

            if (e.HasFocus)
            {
                // The previous panel is hidden here and taken off the page when the new one is
                // built.
                if (mKeyboardView != null)
                {
                    mKeyboardView.Visibility = Android.Views.ViewStates.Gone;
                    mKeyboardView.Enabled = false;
                }


                // Builds a new panel with a new KeyboardListener each time focus arrives.
                CreateCustomKeyboard();

                mKeyboardView.Visibility = Android.Views.ViewStates.Visible;
            }
            else
            {
               
                // The listener is swapped before hiding, so any key that still arrives is dropped.
                mKeyboardView.OnKeyboardActionListener = new NullKbListener();
                mKeyboardView.Visibility = Android.Views.ViewStates.Gone;
                mKeyboardView.Enabled = false;
            }
        }

        void CreateCustomKeyboard()
        {
            InputMethodManager imm = (InputMethodManager)context.GetSystemService(Context.InputMethodService);
            if (imm != null)
                imm.HideSoftInputFromWindow(this.Control.WindowToken, HideSoftInputFlags.NotAlways);

            // The activity's content frame. Its first child is the page's root view.
            var viewGroup = context.Window.DecorView.FindViewById(Android.Resource.Id.Content);

            ViewGroup parent = (ViewGroup)((ViewGroup)viewGroup).GetChildAt(0);

            // AlignParentBottom pins the panel to the bottom only when the parent is a
            // RelativeLayout.
            var layoutParams = new ARelativeLayout.LayoutParams(LayoutParams.MatchParent, LayoutParams.WrapContent);
            layoutParams.AddRule(LayoutRules.AlignParentBottom);

            // Only one panel stays on the page: the one built before is taken off first.
            (mKeyboardView?.Parent as ViewGroup)?.RemoveView(mKeyboardView);
            // Inflated without a root, so the layout parameters come only from AddView below.
            mKeyboardView = (KeyboardView)context.LayoutInflater.Inflate(Resource.Layout.Kb, null);
            mKeyboardView.OnKeyboardActionListener = new KeyboardListener(context);
            parent.AddView(mKeyboardView, layoutParams);

            // The key layout is loaded from the kbcode XML resource.
            mKeyboardView.Keyboard = new Keyboard(context.ApplicationContext, Resource.Xml.kbcode);
        }

        protected override void Dispose(bool disposing)
        {
            // The panel leaves the page with its renderer.
            if (disposing)
                (mKeyboardView?.Parent as ViewGroup)?.RemoveView(mKeyboardView);
            base.Dispose(disposing);
        }

        /// <summary>
        /// Shows and re-enables a panel that losing focus had hidden.
        /// </summary>
        private void EditText_Click(object sender, System.EventArgs e)
        {
            InputMethodManager imm = (InputMethodManager)context.GetSystemService(Context.InputMethodService);
            if (imm != null)
                imm.HideSoftInputFromWindow(this.Control.WindowToken, HideSoftInputFlags.NotAlways);

            mKeyboardView.Enabled = true;
            mKeyboardView.Visibility = Android.Views.ViewStates.Visible;
        }

        private void EditText_Touch(object sender, Android.Views.View.TouchEventArgs e)
        {
            InputMethodManager imm = (InputMethodManager)context.GetSystemService(Context.InputMethodService);
            if (imm != null)
                imm.HideSoftInputFromWindow(this.Control.WindowToken, HideSoftInputFlags.NotAlways);

            // The touch is handed straight to the editor, so it still handles the tap itself.
            Control.OnTouchEvent(e.Event);
            // Marking the touch handled skips the default handling, which could bring the system
            // keyboard back.
            e.Handled = true;
        }
    }
}
