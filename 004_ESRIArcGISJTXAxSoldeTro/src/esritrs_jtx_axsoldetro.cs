/*
 * Forwards the visualization component's event callbacks to a wrapping control as .NET-style
 * events. Each callback packs its arguments into an event object, passes it to the matching
 * RaiseOn method on the parent control given to the constructor, and, once that call returns,
 * copies any by-reference values (the handled flag, edited text, drag effect or key code) back
 * into its ref parameters. Whatever a handler sets on the event object therefore reaches the
 * component that fired the callback. Callbacks without ref parameters only forward. The two other
 * multicaster classes only store their parent control.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.JTX.SoldeTro;
using System.Windows.Forms;
namespace ESRI.ArcGIS.JTX.AxSoldeTro {
    /// <summary>
    /// With ClassInterfaceType.None, COM generates no class interface, so COM clients can reach
    /// this object only through the event interface it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxTSVisualizationControlEventMulticaster : ITSVisualizationEvents {

        /// <summary>
        /// Target of every forwarded event; set once in the constructor and never reassigned. A
        /// null parent is not rejected here, but any callback would then throw
        /// NullReferenceException when it calls a RaiseOn method.
        /// </summary>
        private AxTSVisualizationControl parent;

        /// <summary>
        /// Binds this multicaster to one control for its lifetime; the control's RaiseOn methods
        /// are the only way events leave this class.
        /// </summary>
        public AxTSVisualizationControlEventMulticaster(AxTSVisualizationControl parent) {
            this.parent = parent;
        }

        /// <summary>
        /// This is the pattern most callbacks follow: build the event object, raise it, then write
        /// e.handled back. For example, if handled arrives as false and a subscriber sets e.handled
        /// to true, the caller sees true. Graph object, modifier keys and coordinates are passed by
        /// value, so a handler cannot change them through this path. Methods are virtual, so a
        /// subclass can intercept a callback before or instead of raising it.
        /// </summary>
        public virtual void leftMouseDownOnObject(ITSGraphObject graphObject, ITSEModKey keys, int x, int y, ref bool handled) {
            ITSVisualizationEvents_leftMouseDownOnObjectEvent e = new ITSVisualizationEvents_leftMouseDownOnObjectEvent(graphObject, keys, x, y, handled);
            parent.RaiseOnleftMouseDownOnObject(parent, e);
            // The write-back must come after the raise; reading e.handled earlier would drop any
            // change made by handlers.
            handled = e.handled;
        }

        public virtual void leftMouseUpOnObject(ITSGraphObject graphObject, ITSEModKey keys, int x, int y, ref bool handled) {
            ITSVisualizationEvents_leftMouseUpOnObjectEvent e = new ITSVisualizationEvents_leftMouseUpOnObjectEvent(graphObject, keys, x, y, handled);
            parent.RaiseOnleftMouseUpOnObject(parent, e);
            handled = e.handled;
        }

        public virtual void rightMouseDownOnObject(ITSGraphObject graphObject, ITSEModKey keys, int x, int y, ref bool handled) {
            ITSVisualizationEvents_rightMouseDownOnObjectEvent e = new ITSVisualizationEvents_rightMouseDownOnObjectEvent(graphObject, keys, x, y, handled);
            parent.RaiseOnrightMouseDownOnObject(parent, e);
            handled = e.handled;
        }

        public virtual void rightMouseUpOnObject(ITSGraphObject graphObject, ITSEModKey keys, int x, int y, ref bool handled) {
            ITSVisualizationEvents_rightMouseUpOnObjectEvent e = new ITSVisualizationEvents_rightMouseUpOnObjectEvent(graphObject, keys, x, y, handled);
            parent.RaiseOnrightMouseUpOnObject(parent, e);
            handled = e.handled;
        }

        /// <summary>
        /// Same shape as the button callbacks, raised through its own RaiseOn method so subscribers
        /// can tell a double click from single presses.
        /// </summary>
        public virtual void doubleClickOnObject(ITSGraphObject graphObject, ITSEModKey keys, int x, int y, ref bool handled) {
            ITSVisualizationEvents_doubleClickOnObjectEvent e = new ITSVisualizationEvents_doubleClickOnObjectEvent(graphObject, keys, x, y, handled);
            parent.RaiseOndoubleClickOnObject(parent, e);
            handled = e.handled;
        }

        /// <summary>
        /// Unlike the press and release callbacks, this one also carries the mouse buttons held
        /// during the move.
        /// </summary>
        public virtual void mouseMoveOnObject(ITSGraphObject graphObject, ITSEMouseButton buttons, ITSEModKey keys, int x, int y, ref bool handled) {
            ITSVisualizationEvents_mouseMoveOnObjectEvent e = new ITSVisualizationEvents_mouseMoveOnObjectEvent(graphObject, buttons, keys, x, y, handled);
            parent.RaiseOnmouseMoveOnObject(parent, e);
            handled = e.handled;
        }

        /// <summary>
        /// Carries only the graph; handled is the single value a subscriber can return.
        /// </summary>
        public virtual void layoutPropertyChange(ITSEGraph graph, ref bool handled) {
            ITSVisualizationEvents_layoutPropertyChangeEvent e = new ITSVisualizationEvents_layoutPropertyChangeEvent(graph, handled);
            parent.RaiseOnlayoutPropertyChange(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// The layout style is forwarded by value; only the handled flag comes back to the caller.
        /// </summary>
        public virtual void preLayout(ITSEGraph graph, ITSLayoutStyle layoutStyle, ref bool handled) {
            ITSVisualizationEvents_preLayoutEvent e = new ITSVisualizationEvents_preLayoutEvent(graph, layoutStyle, handled);
            parent.RaiseOnpreLayout(parent,e);
            handled = e.handled;
        }

        public virtual void postLayout(ITSEGraph graph, ref bool handled) {
            ITSVisualizationEvents_postLayoutEvent e = new ITSVisualizationEvents_postLayoutEvent(graph, handled);
            parent.RaiseOnpostLayout(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Node, edge, label and connector lists are passed as references to the same list objects
        /// the component supplied, together with the selection type; only handled is copied back.
        /// </summary>
        public virtual void preSelect(ITSDList nodeList, ITSDList edgeList, ITSDList labelList, ITSDList connectorList, ITSESelectionType selectionType, ref bool handled) {
            ITSVisualizationEvents_preSelectEvent e = new ITSVisualizationEvents_preSelectEvent(nodeList, edgeList, labelList, connectorList, selectionType, handled);
            parent.RaiseOnpreSelect(parent,e);
            handled = e.handled;
        }
    
        public virtual void postSelect(ITSDList nodeList, ITSDList edgeList, ITSDList labelList, ITSDList connectorList, ITSESelectionType selectionType, ref bool handled) {
            ITSVisualizationEvents_postSelectEvent e = new ITSVisualizationEvents_postSelectEvent(nodeList, edgeList, labelList, connectorList, selectionType, handled);
            parent.RaiseOnpostSelect(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Page center and zoom level are doubles passed by value, so a subscriber can read the
        /// requested view but cannot alter it here; it can only report back through handled.
        /// </summary>
        public virtual void preScrollZoom(double pageCenterX, double pageCenterY, double zoomLevel, ref bool handled) {
            ITSVisualizationEvents_preScrollZoomEvent e = new ITSVisualizationEvents_preScrollZoomEvent(pageCenterX, pageCenterY, zoomLevel, handled);
            parent.RaiseOnpreScrollZoom(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Carries no data besides handled, which is still written back after the raise.
        /// </summary>
        public virtual void postScrollZoom(ref bool handled) {
            ITSVisualizationEvents_postScrollZoomEvent e = new ITSVisualizationEvents_postScrollZoomEvent(handled);
            parent.RaiseOnpostScrollZoom(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// The canceled flag arrives by value and is not copied back, so a subscriber learns
        /// whether the marquee was canceled but cannot change that.
        /// </summary>
        public virtual void postDrawMarquee(ITSRect marqueeRect, bool canceled, ref bool handled) {
            ITSVisualizationEvents_postDrawMarqueeEvent e = new ITSVisualizationEvents_postDrawMarqueeEvent(marqueeRect, canceled, handled);
            parent.RaiseOnpostDrawMarquee(parent,e);
            handled = e.handled;
        }

        public virtual void switchToStandardTool(ref bool handled) {
            ITSVisualizationEvents_switchToStandardToolEvent e = new ITSVisualizationEvents_switchToStandardToolEvent(handled);
            parent.RaiseOnswitchToStandardTool(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Has no ref parameter, so nothing is copied back; subscribers are notified of the dialog
        /// type only.
        /// </summary>
        public virtual void dialogClose(ITSEDialogType dialogType) {
            ITSVisualizationEvents_dialogCloseEvent e = new ITSVisualizationEvents_dialogCloseEvent(dialogType);
            parent.RaiseOndialogClose(parent,e);
        }

        public virtual void postAddObject(ITSGraphObject graphObject, ref bool handled) {
            ITSVisualizationEvents_postAddObjectEvent e = new ITSVisualizationEvents_postAddObjectEvent(graphObject, handled);
            parent.RaiseOnpostAddObject(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Only the source node is passed; no target is known at this point in the callback.
        /// </summary>
        public virtual void preAddEdge(ITSENode sourceNode, ref bool handled) {
            ITSVisualizationEvents_preAddEdgeEvent e = new ITSVisualizationEvents_preAddEdgeEvent(sourceNode, handled);
            parent.RaiseOnpreAddEdge(parent,e);
            handled = e.handled;
        }

        public virtual void preDeleteObject(ITSGraphObject graphObject, ref bool handled) {
            ITSVisualizationEvents_preDeleteObjectEvent e = new ITSVisualizationEvents_preDeleteObjectEvent(graphObject, handled);
            parent.RaiseOnpreDeleteObject(parent,e);
            handled = e.handled;
        }

        public virtual void postDeleteObjects(ref bool handled) {
            ITSVisualizationEvents_postDeleteObjectsEvent e = new ITSVisualizationEvents_postDeleteObjectsEvent(handled);
            parent.RaiseOnpostDeleteObjects(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Passes the object pasted onto plus three lists; unlike the selection callbacks there is
        /// no connector list.
        /// </summary>
        public virtual void postPaste(ITSGraphObject pastedToObject, ITSDList nodeList, ITSDList edgeList, ITSDList labelList, ref bool handled) {
            ITSVisualizationEvents_postPasteEvent e = new ITSVisualizationEvents_postPasteEvent(pastedToObject, nodeList, edgeList, labelList, handled);
            parent.RaiseOnpostPaste(parent,e);
            handled = e.handled;
        }

        public virtual void preTransferObjects(ITSDList nodeList, ITSDList labelList, ref bool handled) {
            ITSVisualizationEvents_preTransferObjectsEvent e = new ITSVisualizationEvents_preTransferObjectsEvent(nodeList, labelList, handled);
            parent.RaiseOnpreTransferObjects(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Offsets dx and dy and the target object go out by value; only handled returns.
        /// </summary>
        public virtual void postTransferObjects(ITSDList nodeList, ITSDList edgeList, ITSDList labelList, int dx, int dy, ITSGraphObject targetObject, ref bool handled) {
            ITSVisualizationEvents_postTransferObjectsEvent e = new ITSVisualizationEvents_postTransferObjectsEvent(nodeList, edgeList, labelList, dx, dy, targetObject, handled);
            parent.RaiseOnpostTransferObjects(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// The move offsets are ints passed by value; a subscriber cannot adjust them through this
        /// callback, only set handled.
        /// </summary>
        public virtual void preMoveObjects(ITSDList nodeList, ITSDList edgeList, ITSDList labelList, int dx, int dy, ref bool handled) {
            ITSVisualizationEvents_preMoveObjectsEvent e = new ITSVisualizationEvents_preMoveObjectsEvent(nodeList, edgeList, labelList, dx, dy, handled);
            parent.RaiseOnpreMoveObjects(parent,e);
            handled = e.handled;
        }

        public virtual void postMoveObjects(ITSDList nodeList, ITSDList edgeList, ITSDList labelList, int dx, int dy, ref bool handled) {
            ITSVisualizationEvents_postMoveObjectsEvent e = new ITSVisualizationEvents_postMoveObjectsEvent(nodeList, edgeList, labelList, dx, dy, handled);
            parent.RaiseOnpostMoveObjects(parent,e);
            handled = e.handled;
        }

        public virtual void preResizeObject(ITSGraphObject graphObject, ref bool handled) {
            ITSVisualizationEvents_preResizeObjectEvent e = new ITSVisualizationEvents_preResizeObjectEvent(graphObject, handled);
            parent.RaiseOnpreResizeObject(parent,e);
            handled = e.handled;
        }

        public virtual void postResizeObject(ITSGraphObject graphObject, ref bool handled) {
            ITSVisualizationEvents_postResizeObjectEvent e = new ITSVisualizationEvents_postResizeObjectEvent(graphObject, handled);
            parent.RaiseOnpostResizeObject(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// The flag says which end of the edge is being reconnected; it goes out by value.
        /// </summary>
        public virtual void preReconnectEdge(ITSEEdge edge, bool reconnectingTarget, ref bool handled) {
            ITSVisualizationEvents_preReconnectEdgeEvent e = new ITSVisualizationEvents_preReconnectEdgeEvent(edge, reconnectingTarget, handled);
            parent.RaiseOnpreReconnectEdge(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Takes the ITSEdge, ITSNode and ITSConnector types as they stand, which differ from the
        /// ITSEEdge used by preReconnectEdge; both forward their arguments the same way.
        /// </summary>
        public virtual void postReconnectEdge(ITSEdge edge, ITSNode newNode, ITSConnector newConnector, bool reconnectingTarget, ref bool handled) {
            ITSVisualizationEvents_postReconnectEdgeEvent e = new ITSVisualizationEvents_postReconnectEdgeEvent(edge, newNode, newConnector, reconnectingTarget, handled);
            parent.RaiseOnpostReconnectEdge(parent,e);
            handled = e.handled;
        }

        public virtual void postDropObjects(ITSDList nodeList, ITSDList edgeList, ITSDList labelList, ref bool handled) {
            ITSVisualizationEvents_postDropObjectsEvent e = new ITSVisualizationEvents_postDropObjectsEvent(nodeList, edgeList, labelList, handled);
            parent.RaiseOnpostDropObjects(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Notification only: no ref parameter, so subscribers cannot return anything to the
        /// component.
        /// </summary>
        public virtual void graphBoundsChange(ITSEGraph graph) {
            ITSVisualizationEvents_graphBoundsChangeEvent e = new ITSVisualizationEvents_graphBoundsChangeEvent(graph);
            parent.RaiseOngraphBoundsChange(parent,e);
        }

        /// <summary>
        /// The view and data object are passed through; handled is the only value copied back.
        /// </summary>
        public virtual void readData(ITSEObjectView view, ITSEData dataObject, ref bool handled) {
            ITSVisualizationEvents_readDataEvent e = new ITSVisualizationEvents_readDataEvent(view, dataObject, handled);
            parent.RaiseOnreadData(parent, e);
            handled = e.handled;
        }

        /// <summary>
        /// No handled flag exists here, so the raise is fire-and-forget from the caller's point of
        /// view.
        /// </summary>
        public virtual void writeData(ITSEObjectView view, ITSEDataManager dataManager) {
            ITSVisualizationEvents_writeDataEvent e = new ITSVisualizationEvents_writeDataEvent(view, dataManager);
            parent.RaiseOnwriteData(parent,e);
        }

        /// <summary>
        /// Two values return here: the edited text and handled.
        /// </summary>
        public virtual void postInPlaceEdit(ITSGraphObject graphObject, ref string newText, ref bool handled) {
            ITSVisualizationEvents_postInPlaceEditEvent e = new ITSVisualizationEvents_postInPlaceEditEvent(graphObject, newText, handled);
            parent.RaiseOnpostInPlaceEdit(parent,e);
            // newText is copied back from the event object, so a subscriber can replace the text
            // entered in place; if none changes it, the caller receives whatever e.newText holds
            // after the raise.
            newText = e.newText;
            handled = e.handled;
        }

        /// <summary>
        /// Carries only handled, which is written back as in the other callbacks.
        /// </summary>
        public virtual void preferenceChange(ref bool handled) {
            ITSVisualizationEvents_preferenceChangeEvent e = new ITSVisualizationEvents_preferenceChangeEvent(handled);
            parent.RaiseOnpreferenceChange(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Line, column and message are forwarded by value; the three schema callbacks report and
        /// return nothing.
        /// </summary>
        public virtual void schemaValidationError(int lineNumber, int columnNumber, string message) {
            ITSVisualizationEvents_schemaValidationErrorEvent e = new ITSVisualizationEvents_schemaValidationErrorEvent(lineNumber, columnNumber, message);
            parent.RaiseOnschemaValidationError(parent,e);
        }

        /// <summary>
        /// Same shape as schemaValidationError, raised through its own RaiseOn method so
        /// subscribers can treat fatal errors separately.
        /// </summary>
        public virtual void schemaValidationFatalError(int lineNumber, int columnNumber, string message) {
            ITSVisualizationEvents_schemaValidationFatalErrorEvent e = new ITSVisualizationEvents_schemaValidationFatalErrorEvent(lineNumber, columnNumber, message);
            parent.RaiseOnschemaValidationFatalError(parent,e);
        }

        /// <summary>
        /// Same shape again for warnings; the severity is known only from which callback fired.
        /// </summary>
        public virtual void schemaValidationWarning(int lineNumber, int columnNumber, string message) {
            ITSVisualizationEvents_schemaValidationWarningEvent e = new ITSVisualizationEvents_schemaValidationWarningEvent(lineNumber, columnNumber, message);
            parent.RaiseOnschemaValidationWarning(parent,e);
        }

        /// <summary>
        /// The drop effect arrives by value here; only handled is copied back, unlike drag enter
        /// and drag over.
        /// </summary>
        public virtual void OLEDragDrop(object data, ITSEDragDropEffect effect, int x, int y, ref bool handled) {
            ITSVisualizationEvents_OLEDragDropEvent e = new ITSVisualizationEvents_OLEDragDropEvent(data, effect, x, y, handled);
            parent.RaiseOnOLEDragDrop(parent,e);
            handled = e.handled;
        }

        /// <summary>
        /// Has no handled flag; instead the effect is a ref parameter, and the value a subscriber
        /// leaves in e.effect becomes the effect the caller sees.
        /// </summary>
        public virtual void OLEDragEnter(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect) {
            ITSVisualizationEvents_OLEDragEnterEvent e = new ITSVisualizationEvents_OLEDragEnterEvent(data, keyState, x, y, effect);
            parent.RaiseOnOLEDragEnter(parent,e);
            effect = e.effect;
        }

        public virtual void OLEDragLeave() {
            // A plain EventArgs is used because the callback has no data to pass and nothing to
            // return.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOLEDragLeave(parent,e);
        }

        /// <summary>
        /// Same flow as OLEDragEnter: the data, key state and coordinates go out, and only the
        /// effect comes back.
        /// </summary>
        public virtual void OLEDragOver(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect) {
            ITSVisualizationEvents_OLEDragOverEvent e = new ITSVisualizationEvents_OLEDragOverEvent(data, keyState, x, y, effect);
            parent.RaiseOnOLEDragOver(parent,e);
            effect = e.effect;
        }

        /// <summary>
        /// Only keyCode is ref, so a subscriber can replace or change the key code; shift goes out
        /// by value and is not copied back.
        /// </summary>
        public virtual void KeyDown(ref short keyCode, short shift) {
            ITSVisualizationEvents_KeyDownEvent e = new ITSVisualizationEvents_KeyDownEvent(keyCode, shift);
            parent.RaiseOnKeyDownEvent(parent,e);
            keyCode = e.keyCode;
        }

        /// <summary>
        /// keyAscii is copied back after the raise, so a subscriber can substitute the character.
        /// </summary>
        public virtual void KeyPress(ref short keyAscii) {
            ITSVisualizationEvents_KeyPressEvent e = new ITSVisualizationEvents_KeyPressEvent(keyAscii);
            parent.RaiseOnKeyPressEvent(parent,e);
            keyAscii = e.keyAscii;
        }

        /// <summary>
        /// Mirrors KeyDown: keyCode is written back, shift is not.
        /// </summary>
        public virtual void KeyUp(ref short keyCode, short shift) {
            ITSVisualizationEvents_KeyUpEvent e = new ITSVisualizationEvents_KeyUpEvent(keyCode, shift);
            parent.RaiseOnKeyUpEvent(parent,e);
            keyCode = e.keyCode;
        }

        /// <summary>
        /// Button, shift and coordinates are all by value, so the mouse callbacks return nothing to
        /// the caller.
        /// </summary>
        public virtual void MouseDown(short button, short shift, int x, int y) {
            ITSVisualizationEvents_MouseDownEvent e = new ITSVisualizationEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }

        /// <summary>
        /// Same forwarding as MouseDown, through the move event's RaiseOn method.
        /// </summary>
        public virtual void MouseMove(short button, short shift, int x, int y) {
             ITSVisualizationEvents_MouseMoveEvent e = new ITSVisualizationEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
       }
       
        /// <summary>
        /// Same forwarding as MouseDown, through the release event's RaiseOn method.
        /// </summary>
        public virtual void MouseUp(short button, short shift, int x, int y) {
            ITSVisualizationEvents_MouseUpEvent e = new ITSVisualizationEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);

        }
    }

    /// <summary>
    /// Holds its parent control but defines no callback methods in this class, so it forwards
    /// nothing by itself.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxTSObjectInspectorControlEventMulticaster : ITSObjectInspectorEvents {

        /// <summary>
        /// Set once in the constructor; no method in this class reads it.
        /// </summary>
        private AxTSObjectInspectorControl parent;

        public AxTSObjectInspectorControlEventMulticaster(AxTSObjectInspectorControl parent) {
            this.parent = parent;
        }
    }

    /// <summary>
    /// Same shape as the object inspector multicaster: it stores its parent and defines no callback
    /// methods.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxTSOverviewWindowControlEventMulticaster : ITSOverviewWindowEvents {

        private AxTSOverviewWindowControl parent;

        public AxTSOverviewWindowControlEventMulticaster(AxTSOverviewWindowControl parent) {
            this.parent = parent;
        }
    }
}
