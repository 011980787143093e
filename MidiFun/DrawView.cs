using System;
using Xamarin.Forms;

namespace MidiFun
{
    /// <summary>
    /// A surface a person draws dots on; its native side raises these events.
    /// </summary>
    public class DrawView : View
    {
        public event EventHandler<DrawingImage> DrawingImageChanged;
        public event EventHandler<DrawingPoints> DrawingStarted;
        public event EventHandler<DrawingPoints> DrawingEnded;
    }

    public class DrawingImage : EventArgs
    {
        public Color BackgroundColor { get; set; }
        public int[,] DotLayout { get; set; }
    }

    public class DrawingPoints : EventArgs
    {
        public Point StartPoint { get; set; }
        public Point EndPoint { get; set; }
    }
}
