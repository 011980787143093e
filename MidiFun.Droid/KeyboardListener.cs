/*
 * Turns taps on an on-screen KeyboardView into key presses for the hosting activity, while keeping
 * the system soft keyboard hidden. OnKey builds a key-down KeyEvent for the tapped code and hands
 * it to the activity's dispatch, so the focused view receives it. OnPress and OnText only hide the
 * system input and log. OnRelease only logs, and the swipe callbacks do nothing.
 */
using System;
using System.Diagnostics;
using Android.App;
using Android.Content;
using Android.InputMethodServices;
using Android.Runtime;
using Android.Views;
using Android.Views.InputMethods;
using Java.Lang;
using Activity = Android.App.Activity;

namespace MidiFun.Droid
{
     /// <summary>
     /// Deriving from Java.Lang.Object lets Android hold this object as a Java listener.
     /// </summary>
     class KeyboardListener : Java.Lang.Object, KeyboardView.IOnKeyboardActionListener
    {
        Activity context;

        public KeyboardListener(Context context)
        {
            // Throws InvalidCastException unless the context given is an Activity.
            this.context = (Activity) context;
        }

        public void OnKey([GeneratedEnum] Keycode primaryCode, [GeneratedEnum] Keycode[] keyCodes)
        {
            Debug.WriteLine(primaryCode);

            // The same timestamp serves as both down time and event time.
            long eventTime = JavaSystem.CurrentTimeMillis();
            // Repeat count, meta state, device id and scan code are all 0, and the action is Down.
            // The flags mark the event as coming from a soft keyboard.
            KeyEvent 
                event_out = new KeyEvent(
                    eventTime, 
                    eventTime,
                    KeyEventActions.Down, 
                    primaryCode, 
                    0, 
                    0, 
                    0, 
                    0, 
                    KeyEventFlags.SoftKeyboard | KeyEventFlags.KeepTouchMode
                );

            // The system keyboard is hidden before each dispatch, so it stays closed while the
            // panel is used.
            InputMethodManager imm = (InputMethodManager)context.GetSystemService(Context.InputMethodService);
            if (imm != null)
                imm.HideSoftInputFromWindow(context.Window.DecorView.WindowToken, 0);


            // Sent through the activity, so it reaches whichever view has focus.
            context.DispatchKeyEvent(event_out);
        }

        public void OnPress([GeneratedEnum] Keycode primaryCode)
        {
            InputMethodManager imm = (InputMethodManager)context.GetSystemService(Context.InputMethodService);
            if (imm != null)
                imm.HideSoftInputFromWindow(context.Window.DecorView.WindowToken, 0);

            Debug.WriteLine(primaryCode);

        }

        public void OnRelease([GeneratedEnum] Keycode primaryCode)
        {
            Debug.WriteLine(primaryCode);

        }

        public void OnText(ICharSequence text)
        {
            InputMethodManager imm = (InputMethodManager)context.GetSystemService(Context.InputMethodService);
            if (imm != null)
                imm.HideSoftInputFromWindow(context.Window.DecorView.WindowToken, 0);

            Debug.WriteLine(text.ToString());
      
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
