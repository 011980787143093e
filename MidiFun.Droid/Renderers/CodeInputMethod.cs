using Android.App;
using Android.InputMethodServices;
using Android.Views;
using Android.Widget;

namespace MidiFun.Droid.Renderers
{
    [Service(Label = "ac Keyboard",
    Permission = "android.permission.BIND_INPUT_METHOD")]
    [IntentFilter(new string[] { "android.view.InputMethod" })]
    class CodeInputMethod : InputMethodService
    {
        public override View OnCreateInputView()
        {
            // Inflated without a parent, so the layout parameters below decide its placement.
            var kbView = (KeyboardView)LayoutInflater.Inflate(Resource.Layout.Kb, null);
            // LayoutInflater.Context comes from this service; KeyboardListener casts it to
            // Activity, and that cast throws if it is not one.
            kbView.OnKeyboardActionListener = new KeyboardListener(LayoutInflater.Context);

            var layoutParams = new RelativeLayout.LayoutParams(ViewGroup.LayoutParams.MatchParent, ViewGroup.LayoutParams.WrapContent);
            layoutParams.AddRule(LayoutRules.AlignParentBottom);

            // A freshly inflated view with no parent is its own root and no container, so the
            // panel gets its own relative layout, in which the rule above pins it to the bottom.
            ViewGroup layoutRel = new RelativeLayout(this);
            layoutRel.AddView(kbView, layoutParams);

            return layoutRel;
        }

    }
}
