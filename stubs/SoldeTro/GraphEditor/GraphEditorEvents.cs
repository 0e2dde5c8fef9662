// Stand-in for the diagram editor control's old type library: the event interface, sink and handlers that 032's event provider uses.
namespace SoldeTro
{
    /// <summary>
    /// Declares the graph editor's event interface, an event sink that holds a connection cookie
    /// and one delegate field per event, and a delegate type for each of those fields, every one
    /// taking no arguments. The event interface is empty here, while the library's declares an
    /// event for each of these handler types.
    /// </summary>
    public interface _DTSGraphEditorEvents_Event { }

    /// <summary>
    /// Has only fields here, unlike the library's sink, which implements the event interface and
    /// calls the matching delegate, when set, each time the control raises an event; nothing in
    /// this class calls them.
    /// </summary>
    public sealed class _DTSGraphEditorEvents_SinkHelper
    {
        public int m_dwCookie;
        public _DTSGraphEditorEvents_leftMouseDownOnObjectEventHandler m_leftMouseDownOnObjectDelegate;
        public _DTSGraphEditorEvents_leftMouseUpOnObjectEventHandler m_leftMouseUpOnObjectDelegate;
        public _DTSGraphEditorEvents_rightMouseDownOnObjectEventHandler m_rightMouseDownOnObjectDelegate;
        public _DTSGraphEditorEvents_rightMouseUpOnObjectEventHandler m_rightMouseUpOnObjectDelegate;
        public _DTSGraphEditorEvents_doubleClickOnObjectEventHandler m_doubleClickOnObjectDelegate;
        public _DTSGraphEditorEvents_mouseMoveOnObjectEventHandler m_mouseMoveOnObjectDelegate;
        public _DTSGraphEditorEvents_layoutPropertyChangeEventHandler m_layoutPropertyChangeDelegate;
        public _DTSGraphEditorEvents_preLayoutEventHandler m_preLayoutDelegate;
        public _DTSGraphEditorEvents_postLayoutEventHandler m_postLayoutDelegate;
        public _DTSGraphEditorEvents_preSelectEventHandler m_preSelectDelegate;
        public _DTSGraphEditorEvents_postSelectEventHandler m_postSelectDelegate;
        public _DTSGraphEditorEvents_preScrollZoomEventHandler m_preScrollZoomDelegate;
        public _DTSGraphEditorEvents_postScrollZoomEventHandler m_postScrollZoomDelegate;
        public _DTSGraphEditorEvents_postDrawMarqueeEventHandler m_postDrawMarqueeDelegate;
        public _DTSGraphEditorEvents_switchToStandardToolEventHandler m_switchToStandardToolDelegate;
        public _DTSGraphEditorEvents_dialogCloseEventHandler m_dialogCloseDelegate;
        public _DTSGraphEditorEvents_postAddObjectEventHandler m_postAddObjectDelegate;
        public _DTSGraphEditorEvents_preAddEdgeEventHandler m_preAddEdgeDelegate;
        public _DTSGraphEditorEvents_preDeleteObjectEventHandler m_preDeleteObjectDelegate;
        public _DTSGraphEditorEvents_postDeleteObjectsEventHandler m_postDeleteObjectsDelegate;
        public _DTSGraphEditorEvents_postPasteEventHandler m_postPasteDelegate;
        public _DTSGraphEditorEvents_preTransferObjectsEventHandler m_preTransferObjectsDelegate;
        public _DTSGraphEditorEvents_postTransferObjectsEventHandler m_postTransferObjectsDelegate;
        public _DTSGraphEditorEvents_preMoveObjectsEventHandler m_preMoveObjectsDelegate;
        public _DTSGraphEditorEvents_postMoveObjectsEventHandler m_postMoveObjectsDelegate;
        public _DTSGraphEditorEvents_preResizeObjectEventHandler m_preResizeObjectDelegate;
        public _DTSGraphEditorEvents_postResizeObjectEventHandler m_postResizeObjectDelegate;
        public _DTSGraphEditorEvents_preReconnectEdgeEventHandler m_preReconnectEdgeDelegate;
        public _DTSGraphEditorEvents_postReconnectEdgeEventHandler m_postReconnectEdgeDelegate;
        public _DTSGraphEditorEvents_postDropObjectsEventHandler m_postDropObjectsDelegate;
        public _DTSGraphEditorEvents_graphBoundsChangeEventHandler m_graphBoundsChangeDelegate;
        public _DTSGraphEditorEvents_readDataEventHandler m_readDataDelegate;
        public _DTSGraphEditorEvents_writeDataEventHandler m_writeDataDelegate;
        public _DTSGraphEditorEvents_postInPlaceEditEventHandler m_postInPlaceEditDelegate;
        public _DTSGraphEditorEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        public _DTSGraphEditorEvents_OLEDragEnterEventHandler m_OLEDragEnterDelegate;
        public _DTSGraphEditorEvents_OLEDragLeaveEventHandler m_OLEDragLeaveDelegate;
        public _DTSGraphEditorEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public _DTSGraphEditorEvents_KeyDownEventHandler m_KeyDownDelegate;
        public _DTSGraphEditorEvents_KeyPressEventHandler m_KeyPressDelegate;
        public _DTSGraphEditorEvents_KeyUpEventHandler m_KeyUpDelegate;
        public _DTSGraphEditorEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _DTSGraphEditorEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _DTSGraphEditorEvents_MouseUpEventHandler m_MouseUpDelegate;
    }

    public delegate void _DTSGraphEditorEvents_leftMouseDownOnObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_leftMouseUpOnObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_rightMouseDownOnObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_rightMouseUpOnObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_doubleClickOnObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_mouseMoveOnObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_layoutPropertyChangeEventHandler();
    public delegate void _DTSGraphEditorEvents_preLayoutEventHandler();
    public delegate void _DTSGraphEditorEvents_postLayoutEventHandler();
    public delegate void _DTSGraphEditorEvents_preSelectEventHandler();
    public delegate void _DTSGraphEditorEvents_postSelectEventHandler();
    public delegate void _DTSGraphEditorEvents_preScrollZoomEventHandler();
    public delegate void _DTSGraphEditorEvents_postScrollZoomEventHandler();
    public delegate void _DTSGraphEditorEvents_postDrawMarqueeEventHandler();
    public delegate void _DTSGraphEditorEvents_switchToStandardToolEventHandler();
    public delegate void _DTSGraphEditorEvents_dialogCloseEventHandler();
    public delegate void _DTSGraphEditorEvents_postAddObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_preAddEdgeEventHandler();
    public delegate void _DTSGraphEditorEvents_preDeleteObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_postDeleteObjectsEventHandler();
    public delegate void _DTSGraphEditorEvents_postPasteEventHandler();
    public delegate void _DTSGraphEditorEvents_preTransferObjectsEventHandler();
    public delegate void _DTSGraphEditorEvents_postTransferObjectsEventHandler();
    public delegate void _DTSGraphEditorEvents_preMoveObjectsEventHandler();
    public delegate void _DTSGraphEditorEvents_postMoveObjectsEventHandler();
    public delegate void _DTSGraphEditorEvents_preResizeObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_postResizeObjectEventHandler();
    public delegate void _DTSGraphEditorEvents_preReconnectEdgeEventHandler();
    public delegate void _DTSGraphEditorEvents_postReconnectEdgeEventHandler();
    public delegate void _DTSGraphEditorEvents_postDropObjectsEventHandler();
    public delegate void _DTSGraphEditorEvents_graphBoundsChangeEventHandler();
    public delegate void _DTSGraphEditorEvents_readDataEventHandler();
    public delegate void _DTSGraphEditorEvents_writeDataEventHandler();
    public delegate void _DTSGraphEditorEvents_postInPlaceEditEventHandler();
    public delegate void _DTSGraphEditorEvents_OLEDragDropEventHandler();
    public delegate void _DTSGraphEditorEvents_OLEDragEnterEventHandler();
    public delegate void _DTSGraphEditorEvents_OLEDragLeaveEventHandler();
    public delegate void _DTSGraphEditorEvents_OLEDragOverEventHandler();
    public delegate void _DTSGraphEditorEvents_KeyDownEventHandler();
    public delegate void _DTSGraphEditorEvents_KeyPressEventHandler();
    public delegate void _DTSGraphEditorEvents_KeyUpEventHandler();
    public delegate void _DTSGraphEditorEvents_MouseDownEventHandler();
    public delegate void _DTSGraphEditorEvents_MouseMoveEventHandler();
    public delegate void _DTSGraphEditorEvents_MouseUpEventHandler();
}
