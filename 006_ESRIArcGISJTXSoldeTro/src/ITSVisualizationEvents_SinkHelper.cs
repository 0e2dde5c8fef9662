/*
 * Forwards each callback of the ITSVisualizationEvents interface to a matching public delegate
 * field, so code holding ordinary .NET delegates can receive the visualization component's events.
 * Each interface method reads its own field. If the field is not null, it invokes the delegate
 * with the same arguments in the same order; if the field is null, it returns at once and does
 * nothing. Arguments passed by ref travel both ways, so whatever the handlers leave in them is
 * what the caller sees afterwards. The internal constructor clears every field, so a new instance
 * forwards nothing until outside code stores handlers in the fields.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    /// FHidden marks the type as hidden in an exported type library, so type library browsers do
    /// not list it, while the class stays public to .NET code.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class ITSVisualizationEvents_SinkHelper : ITSVisualizationEvents
    {
        /// <summary>
        /// Every delegate field is public and writable, so outside code can attach and detach
        /// handlers with += and -= at any time. A field that becomes null, for example after its
        /// last handler is removed, turns that event into a no-op. Each field can hold a multicast
        /// delegate; with two handlers combined, both run in the order they were added.
        /// </summary>
        public ITSVisualizationEvents_leftMouseDownOnObjectEventHandler m_leftMouseDownOnObjectDelegate;
        public ITSVisualizationEvents_leftMouseUpOnObjectEventHandler m_leftMouseUpOnObjectDelegate;
        public ITSVisualizationEvents_rightMouseDownOnObjectEventHandler m_rightMouseDownOnObjectDelegate;
        public ITSVisualizationEvents_rightMouseUpOnObjectEventHandler m_rightMouseUpOnObjectDelegate;
        public ITSVisualizationEvents_doubleClickOnObjectEventHandler m_doubleClickOnObjectDelegate;
        public ITSVisualizationEvents_mouseMoveOnObjectEventHandler m_mouseMoveOnObjectDelegate;
        public ITSVisualizationEvents_layoutPropertyChangeEventHandler m_layoutPropertyChangeDelegate;
        public ITSVisualizationEvents_preLayoutEventHandler m_preLayoutDelegate;
        public ITSVisualizationEvents_postLayoutEventHandler m_postLayoutDelegate;
        public ITSVisualizationEvents_preSelectEventHandler m_preSelectDelegate;
        public ITSVisualizationEvents_postSelectEventHandler m_postSelectDelegate;
        public ITSVisualizationEvents_preScrollZoomEventHandler m_preScrollZoomDelegate;
        public ITSVisualizationEvents_postScrollZoomEventHandler m_postScrollZoomDelegate;
        public ITSVisualizationEvents_postDrawMarqueeEventHandler m_postDrawMarqueeDelegate;
        public ITSVisualizationEvents_switchToStandardToolEventHandler m_switchToStandardToolDelegate;
        public ITSVisualizationEvents_dialogCloseEventHandler m_dialogCloseDelegate;
        public ITSVisualizationEvents_postAddObjectEventHandler m_postAddObjectDelegate;
        public ITSVisualizationEvents_preAddEdgeEventHandler m_preAddEdgeDelegate;
        public ITSVisualizationEvents_preDeleteObjectEventHandler m_preDeleteObjectDelegate;
        public ITSVisualizationEvents_postDeleteObjectsEventHandler m_postDeleteObjectsDelegate;
        public ITSVisualizationEvents_postPasteEventHandler m_postPasteDelegate;
        public ITSVisualizationEvents_preTransferObjectsEventHandler m_preTransferObjectsDelegate;
        public ITSVisualizationEvents_postTransferObjectsEventHandler m_postTransferObjectsDelegate;
        public ITSVisualizationEvents_preMoveObjectsEventHandler m_preMoveObjectsDelegate;
        public ITSVisualizationEvents_postMoveObjectsEventHandler m_postMoveObjectsDelegate;
        public ITSVisualizationEvents_preResizeObjectEventHandler m_preResizeObjectDelegate;
        public ITSVisualizationEvents_postResizeObjectEventHandler m_postResizeObjectDelegate;
        public ITSVisualizationEvents_preReconnectEdgeEventHandler m_preReconnectEdgeDelegate;
        public ITSVisualizationEvents_postReconnectEdgeEventHandler m_postReconnectEdgeDelegate;
        public ITSVisualizationEvents_postDropObjectsEventHandler m_postDropObjectsDelegate;
        public ITSVisualizationEvents_graphBoundsChangeEventHandler m_graphBoundsChangeDelegate;
        public ITSVisualizationEvents_readDataEventHandler m_readDataDelegate;
        public ITSVisualizationEvents_writeDataEventHandler m_writeDataDelegate;
        public ITSVisualizationEvents_postInPlaceEditEventHandler m_postInPlaceEditDelegate;
        public ITSVisualizationEvents_preferenceChangeEventHandler m_preferenceChangeDelegate;
        public ITSVisualizationEvents_schemaValidationErrorEventHandler m_schemaValidationErrorDelegate;
        public ITSVisualizationEvents_schemaValidationFatalErrorEventHandler m_schemaValidationFatalErrorDelegate;
        public ITSVisualizationEvents_schemaValidationWarningEventHandler m_schemaValidationWarningDelegate;
        public ITSVisualizationEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        public ITSVisualizationEvents_OLEDragEnterEventHandler m_OLEDragEnterDelegate;
        public ITSVisualizationEvents_OLEDragLeaveEventHandler m_OLEDragLeaveDelegate;
        public ITSVisualizationEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public ITSVisualizationEvents_KeyDownEventHandler m_KeyDownDelegate;
        public ITSVisualizationEvents_KeyPressEventHandler m_KeyPressDelegate;
        public ITSVisualizationEvents_KeyUpEventHandler m_KeyUpDelegate;
        public ITSVisualizationEvents_MouseDownEventHandler m_MouseDownDelegate;
        public ITSVisualizationEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public ITSVisualizationEvents_MouseUpEventHandler m_MouseUpDelegate;
        /// <summary>
        /// Set to zero by the constructor; no method of this class reads or writes it afterwards,
        /// so its value is whatever outside code stores in it.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// The ref result is threaded through all attached handlers. With handlers A then B
        /// combined in the field, A runs first, B sees the value A wrote, and the caller gets the
        /// value B left. With no handler attached, result keeps the value the caller passed in.
        /// </summary>
        public void leftMouseDownOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result)
        {
            // The null check is what keeps an event with no subscriber from throwing
            // NullReferenceException; the same guard appears in every forwarding method below.
            if (m_leftMouseDownOnObjectDelegate != null) m_leftMouseDownOnObjectDelegate(graphObject, modKey, x, y, ref result);
        }

        public void leftMouseUpOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result)
        {
            if (m_leftMouseUpOnObjectDelegate != null) m_leftMouseUpOnObjectDelegate(graphObject, modKey, x, y, ref result);
        }

        public void rightMouseDownOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result)
        {
            if (m_rightMouseDownOnObjectDelegate != null) m_rightMouseDownOnObjectDelegate(graphObject, modKey, x, y, ref result);
        }

        public void rightMouseUpOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result)
        {
            if (m_rightMouseUpOnObjectDelegate != null) m_rightMouseUpOnObjectDelegate(graphObject, modKey, x, y, ref result);
        }

        public void doubleClickOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result)
        {
            if (m_doubleClickOnObjectDelegate != null) m_doubleClickOnObjectDelegate(graphObject, modKey, x, y, ref result);
        }

        /// <summary>
        /// Unlike the other object mouse callbacks, this one also carries the mouse button, placed
        /// between graphObject and modKey, and the delegate receives it in that same position.
        /// </summary>
        public void mouseMoveOnObject(ITSGraphObject graphObject, ITSEMouseButton mouseButton, ITSEModKey modKey, int x, int y, ref bool result)
        {
            if (m_mouseMoveOnObjectDelegate != null) m_mouseMoveOnObjectDelegate(graphObject, mouseButton, modKey, x, y, ref result);
        }

        public void layoutPropertyChange(ITSEGraph graph, ref bool result)
        {
            if (m_layoutPropertyChangeDelegate != null) m_layoutPropertyChangeDelegate(graph, ref result);
        }

        /// <summary>
        /// preLayout passes the layout style along with the graph, whereas postLayout passes only
        /// the graph and result.
        /// </summary>
        public void preLayout(ITSEGraph graph, ITSLayoutStyle layoutStyle, ref bool result)
        {
            if (m_preLayoutDelegate != null) m_preLayoutDelegate(graph, layoutStyle, ref result);
        }

        public void postLayout(ITSEGraph graph, ref bool result)
        {
            if (m_postLayoutDelegate != null) m_postLayoutDelegate(graph, ref result);
        }

        /// <summary>
        /// The four lists and the selection type reach the handler as given; the helper neither
        /// reads nor inspects the lists, so the handler works on the very list objects the caller
        /// passed.
        /// </summary>
        public void preSelect(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ITSDList fourthList, ITSESelectionType selectionType, ref bool result)
        {
            if (m_preSelectDelegate != null) m_preSelectDelegate(firstList, secondList, thirdList, fourthList, selectionType, ref result);
        }

        public void postSelect(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ITSDList fourthList, ITSESelectionType selectionType, ref bool result)
        {
            if (m_postSelectDelegate != null) m_postSelectDelegate(firstList, secondList, thirdList, fourthList, selectionType, ref result);
        }

        /// <summary>
        /// The zoom factor and coordinates here are doubles, while the object mouse callbacks above
        /// use int coordinates.
        /// </summary>
        public void preScrollZoom(double zoom, double x, double y, ref bool result)
        {
            if (m_preScrollZoomDelegate != null) m_preScrollZoomDelegate(zoom, x, y, ref result);
        }

        /// <summary>
        /// Carries no data except result, so a handler can only report back through that flag.
        /// </summary>
        public void postScrollZoom(ref bool result)
        {
            if (m_postScrollZoomDelegate != null) m_postScrollZoomDelegate(ref result);
        }

        public void postDrawMarquee(ITSRect rect, bool flag, ref bool result)
        {
            if (m_postDrawMarqueeDelegate != null) m_postDrawMarqueeDelegate(rect, flag, ref result);
        }

        public void switchToStandardTool(ref bool result)
        {
            if (m_switchToStandardToolDelegate != null) m_switchToStandardToolDelegate(ref result);
        }

        /// <summary>
        /// There is no ref parameter here, so nothing a handler does can pass a value back to the
        /// caller. The same holds for graphBoundsChange, writeData, the three schema validation
        /// callbacks, OLEDragLeave and the plain mouse callbacks.
        /// </summary>
        public void dialogClose(ITSEDialogType dialogType)
        {
            if (m_dialogCloseDelegate != null) m_dialogCloseDelegate(dialogType);
        }

        public void postAddObject(ITSGraphObject graphObject, ref bool result)
        {
            if (m_postAddObjectDelegate != null) m_postAddObjectDelegate(graphObject, ref result);
        }

        /// <summary>
        /// The handler receives the node argument, not an edge, before the edge is added.
        /// </summary>
        public void preAddEdge(ITSENode node, ref bool result)
        {
            if (m_preAddEdgeDelegate != null) m_preAddEdgeDelegate(node, ref result);
        }

        public void preDeleteObject(ITSGraphObject graphObject, ref bool result)
        {
            if (m_preDeleteObjectDelegate != null) m_preDeleteObjectDelegate(graphObject, ref result);
        }

        public void postDeleteObjects(ref bool result)
        {
            if (m_postDeleteObjectsDelegate != null) m_postDeleteObjectsDelegate(ref result);
        }

        /// <summary>
        /// The graph object comes first, then three lists, then result, and the delegate gets them
        /// in exactly that order.
        /// </summary>
        public void postPaste(ITSGraphObject graphObject, ITSDList firstList, ITSDList secondList, ITSDList thirdList, ref bool result)
        {
            if (m_postPasteDelegate != null) m_postPasteDelegate(graphObject, firstList, secondList, thirdList, ref result);
        }

        public void preTransferObjects(ITSDList firstList, ITSDList secondList, ref bool result)
        {
            if (m_preTransferObjectsDelegate != null) m_preTransferObjectsDelegate(firstList, secondList, ref result);
        }

        /// <summary>
        /// The argument order passes straight through: three lists, then x and y, then the graph
        /// object, then result.
        /// </summary>
        public void postTransferObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ITSGraphObject graphObject, ref bool result)
        {
            if (m_postTransferObjectsDelegate != null) m_postTransferObjectsDelegate(firstList, secondList, thirdList, x, y, graphObject, ref result);
        }

        public void preMoveObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ref bool result)
        {
            if (m_preMoveObjectsDelegate != null) m_preMoveObjectsDelegate(firstList, secondList, thirdList, x, y, ref result);
        }

        public void postMoveObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ref bool result)
        {
            if (m_postMoveObjectsDelegate != null) m_postMoveObjectsDelegate(firstList, secondList, thirdList, x, y, ref result);
        }

        public void preResizeObject(ITSGraphObject graphObject, ref bool result)
        {
            if (m_preResizeObjectDelegate != null) m_preResizeObjectDelegate(graphObject, ref result);
        }

        public void postResizeObject(ITSGraphObject graphObject, ref bool result)
        {
            if (m_postResizeObjectDelegate != null) m_postResizeObjectDelegate(graphObject, ref result);
        }

        /// <summary>
        /// preReconnectEdge takes an ITSEEdge, while postReconnectEdge below takes ITSEdge, ITSNode
        /// and ITSConnector, so handlers for the two must be written against different types.
        /// </summary>
        public void preReconnectEdge(ITSEEdge edge, bool flag, ref bool result)
        {
            if (m_preReconnectEdgeDelegate != null) m_preReconnectEdgeDelegate(edge, flag, ref result);
        }

        public void postReconnectEdge(ITSEdge edge, ITSNode node, ITSConnector connector, bool flag, ref bool result)
        {
            if (m_postReconnectEdgeDelegate != null) m_postReconnectEdgeDelegate(edge, node, connector, flag, ref result);
        }

        public void postDropObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ref bool result)
        {
            if (m_postDropObjectsDelegate != null) m_postDropObjectsDelegate(firstList, secondList, thirdList, ref result);
        }

        public void graphBoundsChange(ITSEGraph graph)
        {
            if (m_graphBoundsChangeDelegate != null) m_graphBoundsChangeDelegate(graph);
        }

        /// <summary>
        /// readData hands a result back through ref, while writeData below passes a data manager
        /// and returns nothing to the caller.
        /// </summary>
        public void readData(ITSEObjectView objectView, ITSEData data, ref bool result)
        {
            if (m_readDataDelegate != null) m_readDataDelegate(objectView, data, ref result);
        }

        public void writeData(ITSEObjectView objectView, ITSEDataManager dataManager)
        {
            if (m_writeDataDelegate != null) m_writeDataDelegate(objectView, dataManager);
        }

        /// <summary>
        /// Both text and result are passed by ref, so a handler may replace the edited text, and
        /// the string it assigns goes back to the caller instead of the original. With two handlers
        /// attached, the second sees the text the first assigned.
        /// </summary>
        public void postInPlaceEdit(ITSGraphObject graphObject, ref string text, ref bool result)
        {
            if (m_postInPlaceEditDelegate != null) m_postInPlaceEditDelegate(graphObject, ref text, ref result);
        }

        public void preferenceChange(ref bool result)
        {
            if (m_preferenceChangeDelegate != null) m_preferenceChangeDelegate(ref result);
        }

        /// <summary>
        /// The line and column are forwarded unchanged, with no check on their range. The three
        /// schema methods differ only in which field they read.
        /// </summary>
        public void schemaValidationError(int line, int column, string message)
        {
            if (m_schemaValidationErrorDelegate != null) m_schemaValidationErrorDelegate(line, column, message);
        }

        public void schemaValidationFatalError(int line, int column, string message)
        {
            if (m_schemaValidationFatalErrorDelegate != null) m_schemaValidationFatalErrorDelegate(line, column, message);
        }

        public void schemaValidationWarning(int line, int column, string message)
        {
            if (m_schemaValidationWarningDelegate != null) m_schemaValidationWarningDelegate(line, column, message);
        }

        /// <summary>
        /// Here effect is passed by value and the handler answers through result. In OLEDragEnter
        /// and OLEDragOver, effect itself is passed by ref so a handler can change it.
        /// </summary>
        public void OLEDragDrop(object data, ITSEDragDropEffect effect, int x, int y, ref bool result)
        {
            if (m_OLEDragDropDelegate != null) m_OLEDragDropDelegate(data, effect, x, y, ref result);
        }

        /// <summary>
        /// A handler can overwrite the drag effect. With no handler attached, the caller gets back
        /// exactly the effect value it passed in.
        /// </summary>
        public void OLEDragEnter(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect)
        {
            if (m_OLEDragEnterDelegate != null) m_OLEDragEnterDelegate(data, keyState, x, y, ref effect);
        }

        /// <summary>
        /// Takes no arguments, so the handler learns only that the drag left.
        /// </summary>
        public void OLEDragLeave()
        {
            if (m_OLEDragLeaveDelegate != null) m_OLEDragLeaveDelegate();
        }

        public void OLEDragOver(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect)
        {
            if (m_OLEDragOverDelegate != null) m_OLEDragOverDelegate(data, keyState, x, y, ref effect);
        }

        /// <summary>
        /// keyCode is passed by ref but shift by value, so a handler can replace the key code the
        /// caller sees but cannot change shift. For example, a handler that assigns 0 to keyCode
        /// hands 0 back to the caller.
        /// </summary>
        public void KeyDown(ref short keyCode, short shift)
        {
            if (m_KeyDownDelegate != null) m_KeyDownDelegate(ref keyCode, shift);
        }

        /// <summary>
        /// keyAscii is passed by ref, so a handler's assignment replaces the value the caller reads
        /// after the call; with no handler it returns unchanged.
        /// </summary>
        public void KeyPress(ref short keyAscii)
        {
            if (m_KeyPressDelegate != null) m_KeyPressDelegate(ref keyAscii);
        }

        public void KeyUp(ref short keyCode, short shift)
        {
            if (m_KeyUpDelegate != null) m_KeyUpDelegate(ref keyCode, shift);
        }

        /// <summary>
        /// The plain mouse callbacks pass button, shift and coordinates by value and have no
        /// result, so handlers cannot influence the caller through them.
        /// </summary>
        public void MouseDown(short button, short shift, int x, int y)
        {
            if (m_MouseDownDelegate != null) m_MouseDownDelegate(button, shift, x, y);
        }

        public void MouseMove(short button, short shift, int x, int y)
        {
            if (m_MouseMoveDelegate != null) m_MouseMoveDelegate(button, shift, x, y);
        }

        public void MouseUp(short button, short shift, int x, int y)
        {
            if (m_MouseUpDelegate != null) m_MouseUpDelegate(button, shift, x, y);
        }

        /// <summary>
        /// Because the constructor is internal, only code in the same assembly can create the
        /// helper; other code can only work with an instance it is handed.
        /// </summary>
        internal ITSVisualizationEvents_SinkHelper()
        {
            // The runtime already zero-initializes fields, so these assignments do not change the
            // starting state. They spell it out: cookie zero and no handler attached to any event.
            m_dwCookie = 0;
            m_leftMouseDownOnObjectDelegate = null;
            m_leftMouseUpOnObjectDelegate = null;
            m_rightMouseDownOnObjectDelegate = null;
            m_rightMouseUpOnObjectDelegate = null;
            m_doubleClickOnObjectDelegate = null;
            m_mouseMoveOnObjectDelegate = null;
            m_layoutPropertyChangeDelegate = null;
            m_preLayoutDelegate = null;
            m_postLayoutDelegate = null;
            m_preSelectDelegate = null;
            m_postSelectDelegate = null;
            m_preScrollZoomDelegate = null;
            m_postScrollZoomDelegate = null;
            m_postDrawMarqueeDelegate = null;
            m_switchToStandardToolDelegate = null;
            m_dialogCloseDelegate = null;
            m_postAddObjectDelegate = null;
            m_preAddEdgeDelegate = null;
            m_preDeleteObjectDelegate = null;
            m_postDeleteObjectsDelegate = null;
            m_postPasteDelegate = null;
            m_preTransferObjectsDelegate = null;
            m_postTransferObjectsDelegate = null;
            m_preMoveObjectsDelegate = null;
            m_postMoveObjectsDelegate = null;
            m_preResizeObjectDelegate = null;
            m_postResizeObjectDelegate = null;
            m_preReconnectEdgeDelegate = null;
            m_postReconnectEdgeDelegate = null;
            m_postDropObjectsDelegate = null;
            m_graphBoundsChangeDelegate = null;
            m_readDataDelegate = null;
            m_writeDataDelegate = null;
            m_postInPlaceEditDelegate = null;
            m_preferenceChangeDelegate = null;
            m_schemaValidationErrorDelegate = null;
            m_schemaValidationFatalErrorDelegate = null;
            m_schemaValidationWarningDelegate = null;
            m_OLEDragDropDelegate = null;
            m_OLEDragEnterDelegate = null;
            m_OLEDragLeaveDelegate = null;
            m_OLEDragOverDelegate = null;
            m_KeyDownDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyUpDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            // A delegate field added to the class without a matching line here would still start
            // out null, because fields default to null.
            m_MouseUpDelegate = null;
        }
    }
}
