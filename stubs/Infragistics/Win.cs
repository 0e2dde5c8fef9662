// Stand-in for the Infragistics WinForms controls: the shared appearance, enum and element types.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }
    public enum UIElementBorderStyle { None, Solid, Dotted, RaisedSoft, SolidWithShadow }
    public enum UIElementButtonStyle { Button3D, FlatBorderless, Office2007ButtonSystem }
    public enum GradientStyle { None, Horizontal, Vertical, Elliptical }
    public enum GradientAlignment { Element }
    public enum ImageBackgroundStyle { Stretched, Tiled, Centered }
    public enum Alpha { Opaque, Transparent, UseAlphaLevel }
    /// <summary>
    /// Infragistics also has a Center member, which this stub lacks.
    /// </summary>
    public enum HAlign { Default, Left, Right }
    public enum VAlign { Middle }
    public enum HeaderStyle { Standard, WindowsXPCommand, WindowsXPCommandButton }
    public enum TextTrimming { EllipsisCharacter }
    public enum DropDownStyle { Default, DropDownList }
    public enum AutoCompleteMode { None }

    public class ImageBackgroundStretchMargins
    {
        /// <summary>
        /// This stub drops the four margins, while Infragistics keeps them as the Left, Top, Right
        /// and Bottom of the margins.
        /// </summary>
        public ImageBackgroundStretchMargins(int left, int top, int right, int bottom) { }
    }

    public class FontData
    {
        public string Name { get; set; }
        public float SizeInPoints { get; set; }
        public string BoldAsString { get; set; }
    }

    /// <summary>Look of an element; the controls show its Image where they draw the element.</summary>
    public class Appearance : IDisposable
    {
        private readonly FontData m_fontData = new FontData();

        public object Image { get; set; }
        public FontData FontData { get { return m_fontData; } }
        public string ForceApplyResources { get; set; }
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public HAlign ImageHAlign { get; set; }
        public Color ForeColor { get; set; }
        public GradientStyle BackGradientStyle { get; set; }
        public GradientAlignment BackGradientAlignment { get; set; }
        public Image ImageBackground { get; set; }
        public Alpha ImageBackgroundAlpha { get; set; }
        public ImageBackgroundStretchMargins ImageBackgroundStretchMargins { get; set; }
        public ImageBackgroundStyle ImageBackgroundStyle { get; set; }
        public HAlign TextHAlign { get; set; }
        public VAlign TextVAlign { get; set; }
        public Alpha ThemedElementAlpha { get; set; }
        public Alpha BackColorAlpha { get; set; }
        public TextTrimming TextTrimming { get; set; }

        public void Dispose() { }

        internal static Image ImageOf(Appearance appearance)
        {
            object image = appearance == null ? null : appearance.Image;
            return image is Icon ? ((Icon)image).ToBitmap() : image as Image;
        }
    }

    /// <summary>The part of a control under a point; GetContext gives the object shown there.</summary>
    public class UIElement
    {
        private readonly Func<Point, Type, object> m_context;
        private readonly Point m_point;

        internal UIElement(Func<Point, Type, object> context, Point point)
        {
            m_context = context;
            m_point = point;
        }

        /// <summary>
        /// Here any point gives a new element that shares the same lookup and is never null.
        /// Infragistics instead returns null for a point that falls outside the element.
        /// </summary>
        public UIElement ElementFromPoint(Point point)
        {
            return new UIElement(m_context, point);
        }

        public object GetContext(Type type)
        {
            return m_context(m_point, type);
        }
    }

    public interface IUIElementCreationFilter
    {
        void AfterCreateChildElements(UIElement parent);
    }
}
