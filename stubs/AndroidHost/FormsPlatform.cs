// Stand-in for Xamarin.Forms' Android backend (Xamarin.Forms.Platform.Android): the activity that
// hosts a Forms application, and the renderer bases the app's renderers derive from. It makes no
// native views: LoadApplication keeps the application and starts it as the activity starts, and
// each page it shows (the main page, modal pages and what joins them) is marked as the platform
// marks what it renders, so that layout, alerts and prompts run; modal pages appear and disappear.
using System;
using System.ComponentModel;
using System.Linq;
using Android.Content;

namespace Xamarin.Forms.Platform.Android
{
    public class FormsAppCompatActivity : global::Android.App.Activity
    {
        public static int TabLayoutResource { get; set; }
        public static int ToolbarResource { get; set; }

        public Application Application { get; private set; }

        protected void LoadApplication(Application application)
        {
            Application = application ?? throw new ArgumentNullException(nameof(application));
            Application.Current = application;
            Show(application.MainPage);
            application.PropertyChanged += (s, e) => { if (e.PropertyName == nameof(Application.MainPage)) Show(application.MainPage); };
            application.ModalPushed += (s, e) => { Show(e.Modal); e.Modal.SendAppearing(); };
            application.ModalPopped += (s, e) => e.Modal.SendDisappearing();
            application.DescendantAdded += (s, e) => Show(e.Element);
        }

        static void Show(Element element)
        {
            if (element == null) return;
            foreach (var e in new[] { element }.Concat(element.Descendants()))
                if (e is VisualElement v) v.IsPlatformEnabled = true;
        }

        protected override void OnStart()
        {
            base.OnStart();
            Application?.SendStart();
        }
    }

    public class ElementChangedEventArgs<TElement> : EventArgs where TElement : Element
    {
        public ElementChangedEventArgs(TElement oldElement, TElement newElement)
        {
            OldElement = oldElement;
            NewElement = newElement;
        }

        public TElement OldElement { get; }
        public TElement NewElement { get; }
    }

    public class ViewRenderer<TView, TNativeView> : global::Android.Views.ViewGroup, IRegisterable
        where TView : View where TNativeView : global::Android.Views.View
    {
        public ViewRenderer(Context context) : base(context) { }

        public TView Element { get; private set; }
        public TNativeView Control { get; private set; }

        /// <summary>What the platform does when the renderer is given its element.</summary>
        public void SetElement(TView element)
        {
            var old = Element;
            if (old != null) old.PropertyChanged -= OnElementPropertyChanged;
            Element = element;
            if (element != null) element.PropertyChanged += OnElementPropertyChanged;
            OnElementChanged(new ElementChangedEventArgs<TView>(old, element));
        }

        protected void SetNativeControl(TNativeView control) => Control = control;

        protected virtual void OnElementChanged(ElementChangedEventArgs<TView> e) { }

        protected virtual void OnElementPropertyChanged(object sender, PropertyChangedEventArgs e) { }
    }

    public class FormsEditText : global::Android.Support.V7.Widget.AppCompatEditText
    {
        public FormsEditText(Context context) : base(context) { }
    }

    public class EditorRenderer : ViewRenderer<Editor, FormsEditText>
    {
        public EditorRenderer(Context context) : base(context) { }

        protected override void OnElementChanged(ElementChangedEventArgs<Editor> e)
        {
            if (Control == null && e.NewElement != null) SetNativeControl(new FormsEditText(Context));
            if (e.NewElement != null) Control.Text = e.NewElement.Text;
        }
    }
}

namespace Xamarin.Forms.Platform.Android.FastRenderers
{
    public class LabelRenderer : global::Android.Views.View
    {
        public LabelRenderer(Context context) : base(context) { }
    }
}

namespace Xamarin.Forms
{
    [AttributeUsage(AttributeTargets.Assembly, AllowMultiple = true)]
    public sealed class ExportRendererAttribute : HandlerAttribute
    {
        public ExportRendererAttribute(Type handler, Type target) : base(handler, target) { }
    }
}
