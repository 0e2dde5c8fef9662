// Stand-in for the host's ADF base classes of commands and tools: they keep the texts and bitmap that the
// subclass sets and answer ICommand/ITool with them.
using System.Drawing;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ADF.BaseClasses
{
    /// <summary>
    /// Each member returns the protected field a subclass sets, with empty strings, zero and
    /// enabled as defaults. Bitmap and Cursor give 0 when nothing is set, and Bitmap makes a new
    /// handle on every read.
    /// </summary>
    public abstract class BaseCommand : ICommand
    {
        protected string m_name = "", m_caption = "", m_category = "", m_message = "", m_toolTip = "", m_helpFile = "";
        protected int m_helpID;
        protected Bitmap m_bitmap;
        protected bool m_enabled = true, m_checked;

        public abstract void OnCreate(object hook);
        public virtual void OnClick() { }
        public virtual bool Enabled => m_enabled;
        public virtual bool Checked => m_checked;
        public virtual string Name => m_name;
        public virtual string Caption => m_caption;
        public virtual string Tooltip => m_toolTip;
        public virtual string Message => m_message;
        public virtual string HelpFile => m_helpFile;
        public virtual int HelpContextID => m_helpID;
        public virtual int Bitmap => m_bitmap == null ? 0 : m_bitmap.GetHbitmap().ToInt32();
        public virtual string Category => m_category;
    }

    public abstract class BaseTool : BaseCommand, ITool
    {
        protected System.Windows.Forms.Cursor m_cursor;
        public virtual void OnMouseDown(int Button, int Shift, int X, int Y) { }
        public virtual void OnMouseMove(int Button, int Shift, int X, int Y) { }
        public virtual void OnMouseUp(int Button, int Shift, int X, int Y) { }
        public virtual void OnDblClick() { }
        public virtual void OnKeyDown(int keyCode, int Shift) { }
        public virtual void OnKeyUp(int keyCode, int Shift) { }
        public virtual bool OnContextMenu(int X, int Y) { return false; }
        public virtual void Refresh(int hdc) { }
        public virtual bool Deactivate() { return true; }
        public virtual int Cursor => m_cursor == null ? 0 : m_cursor.Handle.ToInt32();
    }
}
