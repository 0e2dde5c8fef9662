// The WinForms wrapper of 006's diagram control (TSVisualizationControlClass), which the event multicaster in esritrs_jtx_axsoldetro.cs raises its events on.
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.SoldeTro;

namespace ESRI.ArcGIS.JTX.AxSoldeTro
{
    /// <summary>
    /// Each delegate has the usual (object sender, args) handler shape, and its args class carries
    /// the delegate's name without the EventHandler suffix. Every event has its own delegate type,
    /// so the compiler only lets a handler attach to the event whose args class it takes, even
    /// where two args classes look alike.
    /// </summary>
    public delegate void ITSVisualizationEvents_leftMouseDownOnObjectEventHandler(object sender, ITSVisualizationEvents_leftMouseDownOnObjectEvent e);
    public delegate void ITSVisualizationEvents_leftMouseUpOnObjectEventHandler(object sender, ITSVisualizationEvents_leftMouseUpOnObjectEvent e);
    public delegate void ITSVisualizationEvents_rightMouseDownOnObjectEventHandler(object sender, ITSVisualizationEvents_rightMouseDownOnObjectEvent e);
    public delegate void ITSVisualizationEvents_rightMouseUpOnObjectEventHandler(object sender, ITSVisualizationEvents_rightMouseUpOnObjectEvent e);
    public delegate void ITSVisualizationEvents_doubleClickOnObjectEventHandler(object sender, ITSVisualizationEvents_doubleClickOnObjectEvent e);
    public delegate void ITSVisualizationEvents_mouseMoveOnObjectEventHandler(object sender, ITSVisualizationEvents_mouseMoveOnObjectEvent e);
    public delegate void ITSVisualizationEvents_layoutPropertyChangeEventHandler(object sender, ITSVisualizationEvents_layoutPropertyChangeEvent e);
    public delegate void ITSVisualizationEvents_preLayoutEventHandler(object sender, ITSVisualizationEvents_preLayoutEvent e);
    public delegate void ITSVisualizationEvents_postLayoutEventHandler(object sender, ITSVisualizationEvents_postLayoutEvent e);
    /// <summary>
    /// The select and scroll-zoom delegates come in pre/post pairs by name, but the two halves of a
    /// pair share no type, so a subscriber who wants both must attach two separate handlers.
    /// </summary>
    public delegate void ITSVisualizationEvents_preSelectEventHandler(object sender, ITSVisualizationEvents_preSelectEvent e);
    public delegate void ITSVisualizationEvents_postSelectEventHandler(object sender, ITSVisualizationEvents_postSelectEvent e);
    public delegate void ITSVisualizationEvents_preScrollZoomEventHandler(object sender, ITSVisualizationEvents_preScrollZoomEvent e);
    public delegate void ITSVisualizationEvents_postScrollZoomEventHandler(object sender, ITSVisualizationEvents_postScrollZoomEvent e);
    public delegate void ITSVisualizationEvents_postDrawMarqueeEventHandler(object sender, ITSVisualizationEvents_postDrawMarqueeEvent e);
    public delegate void ITSVisualizationEvents_switchToStandardToolEventHandler(object sender, ITSVisualizationEvents_switchToStandardToolEvent e);
    public delegate void ITSVisualizationEvents_dialogCloseEventHandler(object sender, ITSVisualizationEvents_dialogCloseEvent e);
    public delegate void ITSVisualizationEvents_postAddObjectEventHandler(object sender, ITSVisualizationEvents_postAddObjectEvent e);
    public delegate void ITSVisualizationEvents_preAddEdgeEventHandler(object sender, ITSVisualizationEvents_preAddEdgeEvent e);
    public delegate void ITSVisualizationEvents_preDeleteObjectEventHandler(object sender, ITSVisualizationEvents_preDeleteObjectEvent e);
    public delegate void ITSVisualizationEvents_postDeleteObjectsEventHandler(object sender, ITSVisualizationEvents_postDeleteObjectsEvent e);
    public delegate void ITSVisualizationEvents_postPasteEventHandler(object sender, ITSVisualizationEvents_postPasteEvent e);
    /// <summary>
    /// The transfer, move, resize and reconnect delegates also come as pre and post forms with
    /// separate args classes. Nothing in this class links a pre event to its post event, so any
    /// pairing between them is left to the control and the subscriber.
    /// </summary>
    public delegate void ITSVisualizationEvents_preTransferObjectsEventHandler(object sender, ITSVisualizationEvents_preTransferObjectsEvent e);
    public delegate void ITSVisualizationEvents_postTransferObjectsEventHandler(object sender, ITSVisualizationEvents_postTransferObjectsEvent e);
    public delegate void ITSVisualizationEvents_preMoveObjectsEventHandler(object sender, ITSVisualizationEvents_preMoveObjectsEvent e);
    public delegate void ITSVisualizationEvents_postMoveObjectsEventHandler(object sender, ITSVisualizationEvents_postMoveObjectsEvent e);
    public delegate void ITSVisualizationEvents_preResizeObjectEventHandler(object sender, ITSVisualizationEvents_preResizeObjectEvent e);
    public delegate void ITSVisualizationEvents_postResizeObjectEventHandler(object sender, ITSVisualizationEvents_postResizeObjectEvent e);
    public delegate void ITSVisualizationEvents_preReconnectEdgeEventHandler(object sender, ITSVisualizationEvents_preReconnectEdgeEvent e);
    public delegate void ITSVisualizationEvents_postReconnectEdgeEventHandler(object sender, ITSVisualizationEvents_postReconnectEdgeEvent e);
    public delegate void ITSVisualizationEvents_postDropObjectsEventHandler(object sender, ITSVisualizationEvents_postDropObjectsEvent e);
    public delegate void ITSVisualizationEvents_graphBoundsChangeEventHandler(object sender, ITSVisualizationEvents_graphBoundsChangeEvent e);
    public delegate void ITSVisualizationEvents_readDataEventHandler(object sender, ITSVisualizationEvents_readDataEvent e);
    public delegate void ITSVisualizationEvents_writeDataEventHandler(object sender, ITSVisualizationEvents_writeDataEvent e);
    public delegate void ITSVisualizationEvents_postInPlaceEditEventHandler(object sender, ITSVisualizationEvents_postInPlaceEditEvent e);
    public delegate void ITSVisualizationEvents_preferenceChangeEventHandler(object sender, ITSVisualizationEvents_preferenceChangeEvent e);
    /// <summary>
    /// The three schema-validation delegates differ only in their args class, one per severity, so
    /// each severity is subscribed to on its own.
    /// </summary>
    public delegate void ITSVisualizationEvents_schemaValidationErrorEventHandler(object sender, ITSVisualizationEvents_schemaValidationErrorEvent e);
    public delegate void ITSVisualizationEvents_schemaValidationFatalErrorEventHandler(object sender, ITSVisualizationEvents_schemaValidationFatalErrorEvent e);
    public delegate void ITSVisualizationEvents_schemaValidationWarningEventHandler(object sender, ITSVisualizationEvents_schemaValidationWarningEvent e);
    /// <summary>
    /// Only drop, enter and over get delegates here; the leave event is declared with the
    /// framework's EventHandler and carries plain EventArgs.
    /// </summary>
    public delegate void ITSVisualizationEvents_OLEDragDropEventHandler(object sender, ITSVisualizationEvents_OLEDragDropEvent e);
    public delegate void ITSVisualizationEvents_OLEDragEnterEventHandler(object sender, ITSVisualizationEvents_OLEDragEnterEvent e);
    public delegate void ITSVisualizationEvents_OLEDragOverEventHandler(object sender, ITSVisualizationEvents_OLEDragOverEvent e);
    public delegate void ITSVisualizationEvents_MouseDownEventHandler(object sender, ITSVisualizationEvents_MouseDownEvent e);
    public delegate void ITSVisualizationEvents_MouseMoveEventHandler(object sender, ITSVisualizationEvents_MouseMoveEvent e);
    public delegate void ITSVisualizationEvents_MouseUpEventHandler(object sender, ITSVisualizationEvents_MouseUpEvent e);

    /// <summary>
    /// The same CLSID appears in this attribute and, without braces, in the base constructor call,
    /// and the two must name the same COM class.
    /// </summary>
    [AxHost.Clsid("{09ee2e38-c68d-4323-815a-024d5590b8aa}")]
    public class AxTSVisualizationControl : AxHost
    {
        /// <summary>
        /// Typed COM interface of the hosted control. AttachInterfaces sets it when AxHost creates
        /// the instance, and CreateSink later passes it as the event source, so it has to be
        /// assigned first. If the cast in AttachInterfaces throws, the exception is discarded and
        /// the field stays null.
        /// </summary>
        private ITSVisualizationControl ocx;
        /// <summary>
        /// Sink object registered with COM. It is built with this control, which gives it a path to
        /// the internal Raise methods below.
        /// </summary>
        private AxTSVisualizationControlEventMulticaster eventMulticaster;
        /// <summary>
        /// Record of the advise made in CreateSink, which DetachSink uses to undo it; it is null
        /// until CreateSink succeeds.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Hands the CLSID to AxHost, which creates the ActiveX instance from it later, when the
        /// control is needed. The constructor itself does no COM work.
        /// </summary>
        public AxTSVisualizationControl() : base("09ee2e38-c68d-4323-815a-024d5590b8aa")
        {
        }

        /// <summary>
        /// Public events for a form to subscribe to. Each is field-like, so with no subscribers its
        /// delegate is null. Subscribing the same handler twice makes it run twice per raise, and
        /// one removal drops only one copy.
        /// </summary>
        public event ITSVisualizationEvents_leftMouseDownOnObjectEventHandler leftMouseDownOnObject;
        public event ITSVisualizationEvents_leftMouseUpOnObjectEventHandler leftMouseUpOnObject;
        public event ITSVisualizationEvents_rightMouseDownOnObjectEventHandler rightMouseDownOnObject;
        public event ITSVisualizationEvents_rightMouseUpOnObjectEventHandler rightMouseUpOnObject;
        public event ITSVisualizationEvents_doubleClickOnObjectEventHandler doubleClickOnObject;
        public event ITSVisualizationEvents_mouseMoveOnObjectEventHandler mouseMoveOnObject;
        public event ITSVisualizationEvents_layoutPropertyChangeEventHandler layoutPropertyChange;
        public event ITSVisualizationEvents_preLayoutEventHandler preLayout;
        public event ITSVisualizationEvents_postLayoutEventHandler postLayout;
        public event ITSVisualizationEvents_preSelectEventHandler preSelect;
        public event ITSVisualizationEvents_postSelectEventHandler postSelect;
        public event ITSVisualizationEvents_preScrollZoomEventHandler preScrollZoom;
        public event ITSVisualizationEvents_postScrollZoomEventHandler postScrollZoom;
        public event ITSVisualizationEvents_postDrawMarqueeEventHandler postDrawMarquee;
        public event ITSVisualizationEvents_switchToStandardToolEventHandler switchToStandardTool;
        public event ITSVisualizationEvents_dialogCloseEventHandler dialogClose;
        public event ITSVisualizationEvents_postAddObjectEventHandler postAddObject;
        public event ITSVisualizationEvents_preAddEdgeEventHandler preAddEdge;
        public event ITSVisualizationEvents_preDeleteObjectEventHandler preDeleteObject;
        public event ITSVisualizationEvents_postDeleteObjectsEventHandler postDeleteObjects;
        public event ITSVisualizationEvents_postPasteEventHandler postPaste;
        public event ITSVisualizationEvents_preTransferObjectsEventHandler preTransferObjects;
        public event ITSVisualizationEvents_postTransferObjectsEventHandler postTransferObjects;
        public event ITSVisualizationEvents_preMoveObjectsEventHandler preMoveObjects;
        public event ITSVisualizationEvents_postMoveObjectsEventHandler postMoveObjects;
        public event ITSVisualizationEvents_preResizeObjectEventHandler preResizeObject;
        public event ITSVisualizationEvents_postResizeObjectEventHandler postResizeObject;
        public event ITSVisualizationEvents_preReconnectEdgeEventHandler preReconnectEdge;
        public event ITSVisualizationEvents_postReconnectEdgeEventHandler postReconnectEdge;
        public event ITSVisualizationEvents_postDropObjectsEventHandler postDropObjects;
        public event ITSVisualizationEvents_graphBoundsChangeEventHandler graphBoundsChange;
        public event ITSVisualizationEvents_readDataEventHandler readData;
        public event ITSVisualizationEvents_writeDataEventHandler writeData;
        public event ITSVisualizationEvents_postInPlaceEditEventHandler postInPlaceEdit;
        public event ITSVisualizationEvents_preferenceChangeEventHandler preferenceChange;
        /// <summary>
        /// Each validation severity is its own event, so a form can attach to fatal errors alone.
        /// </summary>
        public event ITSVisualizationEvents_schemaValidationErrorEventHandler schemaValidationError;
        public event ITSVisualizationEvents_schemaValidationFatalErrorEventHandler schemaValidationFatalError;
        public event ITSVisualizationEvents_schemaValidationWarningEventHandler schemaValidationWarning;
        /// <summary>
        /// These carry the ActiveX control's own OLE drag data and are distinct from the drag
        /// events inherited from Control, which use DragEventArgs.
        /// </summary>
        public event ITSVisualizationEvents_OLEDragDropEventHandler OLEDragDrop;
        public event ITSVisualizationEvents_OLEDragEnterEventHandler OLEDragEnter;
        /// <summary>
        /// Declared with EventHandler because this event carries nothing beyond EventArgs.
        /// </summary>
        public event EventHandler OLEDragLeave;
        public event ITSVisualizationEvents_OLEDragOverEventHandler OLEDragOver;
        /// <summary>
        /// The Event suffix keeps these apart from the KeyDown, KeyPress, KeyUp, MouseDown,
        /// MouseMove and MouseUp events that Control already defines. Those inherited events take
        /// KeyEventArgs, KeyPressEventArgs or MouseEventArgs, while these take the COM control's
        /// own args classes.
        /// </summary>
        public event ITSVisualizationEvents_KeyDownEventHandler KeyDownEvent;
        public event ITSVisualizationEvents_KeyPressEventHandler KeyPressEvent;
        public event ITSVisualizationEvents_KeyUpEventHandler KeyUpEvent;
        public event ITSVisualizationEvents_MouseDownEventHandler MouseDownEvent;
        public event ITSVisualizationEvents_MouseMoveEventHandler MouseMoveEvent;
        public event ITSVisualizationEvents_MouseUpEventHandler MouseUpEvent;

        /// <summary>
        /// Entry points for the multicaster; being internal, they can only be called from code in
        /// this assembly. Each tests its event for null first, because invoking a field-like event
        /// with no subscribers throws NullReferenceException. The sender argument is passed through
        /// unchanged and is not replaced with this control.
        /// </summary>
        internal void RaiseOnleftMouseDownOnObject(object sender, ITSVisualizationEvents_leftMouseDownOnObjectEvent e) { if (leftMouseDownOnObject != null) leftMouseDownOnObject(sender, e); }
        internal void RaiseOnleftMouseUpOnObject(object sender, ITSVisualizationEvents_leftMouseUpOnObjectEvent e) { if (leftMouseUpOnObject != null) leftMouseUpOnObject(sender, e); }
        internal void RaiseOnrightMouseDownOnObject(object sender, ITSVisualizationEvents_rightMouseDownOnObjectEvent e) { if (rightMouseDownOnObject != null) rightMouseDownOnObject(sender, e); }
        internal void RaiseOnrightMouseUpOnObject(object sender, ITSVisualizationEvents_rightMouseUpOnObjectEvent e) { if (rightMouseUpOnObject != null) rightMouseUpOnObject(sender, e); }
        internal void RaiseOndoubleClickOnObject(object sender, ITSVisualizationEvents_doubleClickOnObjectEvent e) { if (doubleClickOnObject != null) doubleClickOnObject(sender, e); }
        internal void RaiseOnmouseMoveOnObject(object sender, ITSVisualizationEvents_mouseMoveOnObjectEvent e) { if (mouseMoveOnObject != null) mouseMoveOnObject(sender, e); }
        internal void RaiseOnlayoutPropertyChange(object sender, ITSVisualizationEvents_layoutPropertyChangeEvent e) { if (layoutPropertyChange != null) layoutPropertyChange(sender, e); }
        internal void RaiseOnpreLayout(object sender, ITSVisualizationEvents_preLayoutEvent e) { if (preLayout != null) preLayout(sender, e); }
        internal void RaiseOnpostLayout(object sender, ITSVisualizationEvents_postLayoutEvent e) { if (postLayout != null) postLayout(sender, e); }
        internal void RaiseOnpreSelect(object sender, ITSVisualizationEvents_preSelectEvent e) { if (preSelect != null) preSelect(sender, e); }
        /// <summary>
        /// Handlers run synchronously, in the order they were added. For example, with A and then B
        /// attached to postSelect, A runs and then B. If A throws, B is skipped and the exception
        /// goes back to whoever called this method.
        /// </summary>
        internal void RaiseOnpostSelect(object sender, ITSVisualizationEvents_postSelectEvent e) { if (postSelect != null) postSelect(sender, e); }
        internal void RaiseOnpreScrollZoom(object sender, ITSVisualizationEvents_preScrollZoomEvent e) { if (preScrollZoom != null) preScrollZoom(sender, e); }
        internal void RaiseOnpostScrollZoom(object sender, ITSVisualizationEvents_postScrollZoomEvent e) { if (postScrollZoom != null) postScrollZoom(sender, e); }
        internal void RaiseOnpostDrawMarquee(object sender, ITSVisualizationEvents_postDrawMarqueeEvent e) { if (postDrawMarquee != null) postDrawMarquee(sender, e); }
        internal void RaiseOnswitchToStandardTool(object sender, ITSVisualizationEvents_switchToStandardToolEvent e) { if (switchToStandardTool != null) switchToStandardTool(sender, e); }
        internal void RaiseOndialogClose(object sender, ITSVisualizationEvents_dialogCloseEvent e) { if (dialogClose != null) dialogClose(sender, e); }
        internal void RaiseOnpostAddObject(object sender, ITSVisualizationEvents_postAddObjectEvent e) { if (postAddObject != null) postAddObject(sender, e); }
        internal void RaiseOnpreAddEdge(object sender, ITSVisualizationEvents_preAddEdgeEvent e) { if (preAddEdge != null) preAddEdge(sender, e); }
        internal void RaiseOnpreDeleteObject(object sender, ITSVisualizationEvents_preDeleteObjectEvent e) { if (preDeleteObject != null) preDeleteObject(sender, e); }
        internal void RaiseOnpostDeleteObjects(object sender, ITSVisualizationEvents_postDeleteObjectsEvent e) { if (postDeleteObjects != null) postDeleteObjects(sender, e); }
        internal void RaiseOnpostPaste(object sender, ITSVisualizationEvents_postPasteEvent e) { if (postPaste != null) postPaste(sender, e); }
        internal void RaiseOnpreTransferObjects(object sender, ITSVisualizationEvents_preTransferObjectsEvent e) { if (preTransferObjects != null) preTransferObjects(sender, e); }
        internal void RaiseOnpostTransferObjects(object sender, ITSVisualizationEvents_postTransferObjectsEvent e) { if (postTransferObjects != null) postTransferObjects(sender, e); }
        internal void RaiseOnpreMoveObjects(object sender, ITSVisualizationEvents_preMoveObjectsEvent e) { if (preMoveObjects != null) preMoveObjects(sender, e); }
        internal void RaiseOnpostMoveObjects(object sender, ITSVisualizationEvents_postMoveObjectsEvent e) { if (postMoveObjects != null) postMoveObjects(sender, e); }
        internal void RaiseOnpreResizeObject(object sender, ITSVisualizationEvents_preResizeObjectEvent e) { if (preResizeObject != null) preResizeObject(sender, e); }
        internal void RaiseOnpostResizeObject(object sender, ITSVisualizationEvents_postResizeObjectEvent e) { if (postResizeObject != null) postResizeObject(sender, e); }
        internal void RaiseOnpreReconnectEdge(object sender, ITSVisualizationEvents_preReconnectEdgeEvent e) { if (preReconnectEdge != null) preReconnectEdge(sender, e); }
        internal void RaiseOnpostReconnectEdge(object sender, ITSVisualizationEvents_postReconnectEdgeEvent e) { if (postReconnectEdge != null) postReconnectEdge(sender, e); }
        internal void RaiseOnpostDropObjects(object sender, ITSVisualizationEvents_postDropObjectsEvent e) { if (postDropObjects != null) postDropObjects(sender, e); }
        internal void RaiseOngraphBoundsChange(object sender, ITSVisualizationEvents_graphBoundsChangeEvent e) { if (graphBoundsChange != null) graphBoundsChange(sender, e); }
        internal void RaiseOnreadData(object sender, ITSVisualizationEvents_readDataEvent e) { if (readData != null) readData(sender, e); }
        internal void RaiseOnwriteData(object sender, ITSVisualizationEvents_writeDataEvent e) { if (writeData != null) writeData(sender, e); }
        internal void RaiseOnpostInPlaceEdit(object sender, ITSVisualizationEvents_postInPlaceEditEvent e) { if (postInPlaceEdit != null) postInPlaceEdit(sender, e); }
        internal void RaiseOnpreferenceChange(object sender, ITSVisualizationEvents_preferenceChangeEvent e) { if (preferenceChange != null) preferenceChange(sender, e); }
        /// <summary>
        /// The three validation raises are independent. Raising the fatal-error event does not also
        /// raise the error or warning event.
        /// </summary>
        internal void RaiseOnschemaValidationError(object sender, ITSVisualizationEvents_schemaValidationErrorEvent e) { if (schemaValidationError != null) schemaValidationError(sender, e); }
        internal void RaiseOnschemaValidationFatalError(object sender, ITSVisualizationEvents_schemaValidationFatalErrorEvent e) { if (schemaValidationFatalError != null) schemaValidationFatalError(sender, e); }
        internal void RaiseOnschemaValidationWarning(object sender, ITSVisualizationEvents_schemaValidationWarningEvent e) { if (schemaValidationWarning != null) schemaValidationWarning(sender, e); }
        internal void RaiseOnOLEDragDrop(object sender, ITSVisualizationEvents_OLEDragDropEvent e) { if (OLEDragDrop != null) OLEDragDrop(sender, e); }
        internal void RaiseOnOLEDragEnter(object sender, ITSVisualizationEvents_OLEDragEnterEvent e) { if (OLEDragEnter != null) OLEDragEnter(sender, e); }
        /// <summary>
        /// Forwards the EventArgs given by the caller as it is; no args object is built here.
        /// </summary>
        internal void RaiseOnOLEDragLeave(object sender, EventArgs e) { if (OLEDragLeave != null) OLEDragLeave(sender, e); }
        internal void RaiseOnOLEDragOver(object sender, ITSVisualizationEvents_OLEDragOverEvent e) { if (OLEDragOver != null) OLEDragOver(sender, e); }
        internal void RaiseOnKeyDownEvent(object sender, ITSVisualizationEvents_KeyDownEvent e) { if (KeyDownEvent != null) KeyDownEvent(sender, e); }
        internal void RaiseOnKeyPressEvent(object sender, ITSVisualizationEvents_KeyPressEvent e) { if (KeyPressEvent != null) KeyPressEvent(sender, e); }
        internal void RaiseOnKeyUpEvent(object sender, ITSVisualizationEvents_KeyUpEvent e) { if (KeyUpEvent != null) KeyUpEvent(sender, e); }
        internal void RaiseOnMouseDownEvent(object sender, ITSVisualizationEvents_MouseDownEvent e) { if (MouseDownEvent != null) MouseDownEvent(sender, e); }
        internal void RaiseOnMouseMoveEvent(object sender, ITSVisualizationEvents_MouseMoveEvent e) { if (MouseMoveEvent != null) MouseMoveEvent(sender, e); }
        internal void RaiseOnMouseUpEvent(object sender, ITSVisualizationEvents_MouseUpEvent e) { if (MouseUpEvent != null) MouseUpEvent(sender, e); }

        /// <summary>
        /// AxHost calls this once the instance exists, to start event delivery. The multicaster is
        /// created around this wrapper and advised on the ITSVisualizationEvents connection point
        /// of ocx, so from then on each COM event arrives at the multicaster. Any exception is
        /// caught and discarded, for example when ocx is null or the control has no such connection
        /// point. Creation then goes on, but none of the events will fire.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxTSVisualizationControlEventMulticaster(this);
                // The cookie's constructor looks up the connection point for
                // ITSVisualizationEvents on ocx and advises the sink on it. It throws when the
                // connection cannot be made, for example when ocx is null or the interface is not
                // supported.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(ITSVisualizationEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this while tearing the control down, reversing CreateSink so COM stops
        /// calling the multicaster. If CreateSink failed, cookie is null; the resulting exception
        /// is caught, so teardown still goes on.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// GetOcx returns the raw COM object that AxHost created, and the cast gives typed access
        /// to it. The cast fails if the object lacks that interface; the failure is caught, and ocx
        /// keeps its prior value, which is null the first time.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                ocx = (ITSVisualizationControl)GetOcx();
            }
            catch (Exception)
            {
            }
        }
    }
}
