// Stand-in for the OLE Automation type library (stdole): the font and picture interfaces that the host declarations name.
namespace stdole
{
    public interface IFont
    {
        string Name { get; set; }
        decimal Size { get; set; }
        bool Bold { get; set; }
        bool Italic { get; set; }
        bool Underline { get; set; }
        bool Strikethrough { get; set; }
        short Weight { get; set; }
        short Charset { get; set; }
    }

    public interface Font { }

    public interface StdFont : Font, IFont { }

    public interface IPicture { }
}
