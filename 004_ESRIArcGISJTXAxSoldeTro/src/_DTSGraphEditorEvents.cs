/*
 * Declares one delegate type per graph editor event, each taking the sender and an argument object
 * whose type is named after that event. All follow the (object sender, args) shape used by .NET
 * events, so handlers attach with += like any Windows Forms event. Because every delegate has its
 * own argument type, a handler written for one event cannot be assigned to another.
 */
using ESRI.ArcGIS.JTX.SoldeTro;
namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
    /// <summary>
    /// The three OLE drag delegates keep separate argument types for enter, over and drop, so a
    /// single method cannot serve all three.
    /// </summary>
    public delegate void _DTSGraphEditorEvents_OLEDragOverEventHandler(object sender, 
        _DTSGraphEditorEvents_OLEDragOverEvent e);    
    public delegate void _DTSGraphEditorEvents_graphBoundsChangeEventHandler(object sender, 
        _DTSGraphEditorEvents_graphBoundsChangeEvent e);
    public delegate void _DTSGraphEditorEvents_postDropObjectsEventHandler(object sender, 
        _DTSGraphEditorEvents_postDropObjectsEvent e);
    /// <summary>
    /// The object-specific mouse delegates are distinct from the plain MouseDown, MouseMove and
    /// MouseUp delegates below; each pair takes different argument types.
    /// </summary>
    public delegate void _DTSGraphEditorEvents_mouseMoveOnObjectEventHandler(object sender, 
        _DTSGraphEditorEvents_mouseMoveOnObjectEvent e);
    public delegate void _DTSGraphEditorEvents_postInPlaceEditEventHandler(object sender, 
        _DTSGraphEditorEvents_postInPlaceEditEvent e);
    public delegate void _DTSGraphEditorEvents_postDeleteObjectsEventHandler(object sender, 
        _DTSGraphEditorEvents_postDeleteObjectsEvent e);
    public delegate void _DTSGraphEditorEvents_postAddObjectEventHandler(object sender, 
        _DTSGraphEditorEvents_postAddObjectEvent e);
    public delegate void _DTSGraphEditorEvents_postDrawMarqueeEventHandler(object sender, 
        _DTSGraphEditorEvents_postDrawMarqueeEvent e);
    public delegate void _DTSGraphEditorEvents_layoutPropertyChangeEventHandler(object sender, 
        _DTSGraphEditorEvents_layoutPropertyChangeEvent e);
    public delegate void _DTSGraphEditorEvents_OLEDragEnterEventHandler(object sender, 
        _DTSGraphEditorEvents_OLEDragEnterEvent e);    
    public delegate void _DTSGraphEditorEvents_doubleClickOnObjectEventHandler(object sender, 
        _DTSGraphEditorEvents_doubleClickOnObjectEvent e);
    /// <summary>
    /// KeyUp, KeyDown and KeyPress each have their own argument type, so a handler has to be
    /// written for the specific key event it subscribes to.
    /// </summary>
    public delegate void _DTSGraphEditorEvents_KeyUpEventHandler(object sender, 
        _DTSGraphEditorEvents_KeyUpEvent e);
    /// <summary>
    /// The sender parameter is typed object, so a handler must cast it to reach the wrapper that
    /// raised the event.
    /// </summary>
    public delegate void _DTSGraphEditorEvents_dialogCloseEventHandler(object sender, 
        _DTSGraphEditorEvents_dialogCloseEvent e);
    public delegate void _DTSGraphEditorEvents_MouseDownEventHandler(object sender, 
        _DTSGraphEditorEvents_MouseDownEvent e);
    public delegate void _DTSGraphEditorEvents_MouseMoveEventHandler(object sender, 
        _DTSGraphEditorEvents_MouseMoveEvent e);
    public delegate void _DTSGraphEditorEvents_MouseUpEventHandler(object sender, 
        _DTSGraphEditorEvents_MouseUpEvent e);
    public delegate void _DTSGraphEditorEvents_KeyDownEventHandler(object sender, 
        _DTSGraphEditorEvents_KeyDownEvent e);
    public delegate void _DTSGraphEditorEvents_OLEDragDropEventHandler(object sender, 
        _DTSGraphEditorEvents_OLEDragDropEvent e);    
    public delegate void _DTSGraphEditorEvents_leftMouseUpOnObjectEventHandler(object sender, 
        _DTSGraphEditorEvents_leftMouseUpOnObjectEvent e);
    /// <summary>
    /// The left-button down and up delegates are separate types, just as the press and release
    /// events are.
    /// </summary>
    public delegate void _DTSGraphEditorEvents_leftMouseDownOnObjectEventHandler(object sender, 
        _DTSGraphEditorEvents_leftMouseDownOnObjectEvent e);	
    public delegate void _DTSGraphEditorEvents_KeyPressEventHandler(object sender, 
        _DTSGraphEditorEvents_KeyPressEvent e);
}
