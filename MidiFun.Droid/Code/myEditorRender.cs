/*
 * Android renderer that hosts a Lua-highlighting CodeEditor view for the shared myEditor element.
 * It builds one editor in the constructor, installs it as the native control the first time an
 * element attaches, and gives the element delegates to read and write the code text, toggle word
 * wrap and undo. It seeds the editor with the element's Text. Later WordWrap property changes are
 * copied to the editor, and all property changes are re-raised through a public event.
 */
using System;
using System.ComponentModel;

using Android.Content;
using Android.Views;
using Xamarin.Forms.Platform.Android;

using Rentevia.Code.View;

using Rentevia.Code;

[assembly: Xamarin.Forms.ExportRenderer(typeof(MidiFun.myEditor), typeof(MidiFun.Droid.Code.myEditorRender))]

namespace MidiFun.Droid.Code
{
    using CodeEditor = Rentevia.Code.View.CodeEditor;

    public class myEditorRender : ViewRenderer<myEditor, CodeEditor>
    {
        private CodeEditor edt;
        public myEditorRender(Context context) : base(context)
        {
            // The editor is created in the constructor, so every delegate assigned in
            // OnElementChanged closes over this same instance.
            edt = new CodeEditor(context);
            edt.ScrollTo(0, 0);
            edt.SetLeftTopRightBottom(0, 0, 0, 0);
            edt.OffsetLeftAndRight(0);
            edt.OffsetTopAndBottom(0);
            edt.SetAutoComplete(true);
            edt.ShowLineNumbers = false;
            edt.SetLanguage(Rentevia.Code.Language.Lua.LuaLanguage.Instance);
        }

      
        public event EventHandler<PropertyChangedEventArgs> ElementPropertyChanged;
        protected override void OnElementPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            base.OnElementPropertyChanged(sender, e);
            ElementPropertyChanged?.Invoke(this, e);
            // Only WordWrap is mirrored here; other editor state is reached through the delegates
            // assigned in OnElementChanged.
            if (e.PropertyName=="WordWrap")
            {
                edt.WordWrap = (sender as myEditor).WordWrap;
            }
        }
        protected override void OnElementChanged(ElementChangedEventArgs<myEditor> e)
        {
            base.OnElementChanged(e);
            // Control is null until SetNativeControl runs, so the native control and the delegates
            // are set up only on the first attach.
            if (Control == null)
            {

                this.SetNativeControl(edt);
                e.NewElement.getCodeString = () =>
                {
                    return edt.String;
                };
                e.NewElement.setCodeString=codestring =>
                {
                    edt.SetText(codestring);
                };
                // Pushes the element's current Text into the editor through the delegate assigned
                // just above, so it must come after that assignment.
                e.NewElement.setCodeString(e.NewElement.Text);
                e.NewElement.getWordWrap = () =>
                  {
                      return edt?.WordWrap??false;
                  };
                e.NewElement.setWordWrap = wordWrap =>
                {
                    if (edt!=null)
                    {
                        edt.WordWrap = wordWrap;
                        // Horizontal scroll is reset to the left edge whenever wrap is changed
                        // through this delegate.
                        edt.ScrollX = 0;
                    }
                   
                };
                e.NewElement.UnDo = () =>
                  {
                      edt?.Undo();
                  };
            }
        }
    }
}
