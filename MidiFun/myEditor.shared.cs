/*
 * Xamarin.Forms view whose text and word-wrap state pass through delegates assigned by other code,
 * with Text also kept in a bindable property.
 */
using Xamarin.Forms;
using System;

namespace MidiFun
{
    public class myEditor : View
    {
        public static readonly BindableProperty TextProperty = BindableProperty.Create(nameof(Text), typeof(String), typeof(myEditor), "", BindingMode.OneWay);

        // declared in myEditor.shared.cs, set externally 
        public Action<string> setCodeString;
        public Func<string> getCodeString;

        public Action<bool> setWordWrap;
        public Func<bool> getWordWrap;
        public Action UnDo;


        public String Text
        {
            get {
                // Prefers the delegate's string; if the delegate is unset or returns null or
                // empty, falls back to TextProperty.
                var s = getCodeString?.Invoke();
                if (string.IsNullOrEmpty(s))
                    return (string)GetValue(TextProperty);
                else
                    return s; 
            }
            set {
                // Writing both keeps the fallback in step with the delegate.
                setCodeString?.Invoke(value);
                SetValue(TextProperty, value); }
        }

        public bool WordWrap
        {
            get { var b = getWordWrap?.Invoke();  
                return b.Value;
            }
            // Nothing is stored here; without setWordWrap the value is dropped.
            set{setWordWrap?.Invoke(value); }
        }
    }
}
