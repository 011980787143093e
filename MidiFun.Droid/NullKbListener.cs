/*
 * Answers every keyboard-panel callback by doing nothing.
 */
using Android.Runtime;
using Android.Views;
using Java.Lang;

namespace MidiFun.Droid
{
     /// <summary>
     /// Assigned to a panel when its editor loses focus, so presses on the hidden panel are
     /// ignored.
     /// </summary>
     class NullKbListener : Java.Lang.Object, Android.InputMethodServices.KeyboardView.IOnKeyboardActionListener
    {
        public void OnKey([GeneratedEnum] Keycode primaryCode, [GeneratedEnum] Keycode[] keyCodes)
        {

        }

        public void OnPress([GeneratedEnum] Keycode primaryCode)
        {

        }

        public void OnRelease([GeneratedEnum] Keycode primaryCode)
        {

        }

        public void OnText(ICharSequence text)
        {

        }

        public void SwipeDown()
        {
        }

        public void SwipeLeft()
        {
        }

        public void SwipeRight()
        {
        }

        public void SwipeUp()
        {
        }
    }
}
