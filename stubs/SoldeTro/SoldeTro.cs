// Stand-in for the workflow-diagram control's type library: the names that 006 and its callers use and no file of 006 declares.
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Declares the visualization, overview and object inspector coclass interfaces, a run of type
    /// names without members, the visualization control's event interface with its methods, and
    /// delegate types for part of those events.
    /// </summary>
    [ComImport, Guid("619DE4DE-CED7-4EFF-A1BA-3A247683ED55"), CoClass(typeof(TSObjectInspectorControlClass))] public interface TSObjectInspectorControl : ITSObjectInspectorControl { }
    [ComImport, Guid("FBEEE521-0904-4F01-9587-13B5D935924D"), CoClass(typeof(TSOverviewWindowControlClass))] public interface TSOverviewWindowControl : ITSOverviewWindowControl { }
    [ComImport, Guid("09EE2E38-C68D-4323-815A-024D5590B8AA"), CoClass(typeof(TSVisualizationControlClass))] public interface TSVisualizationControl : ITSVisualizationControl { }
    /// <summary>
    /// These interfaces have no members here, whereas the library's expose the methods and
    /// properties of the objects they name, so here they serve only as type names.
    /// </summary>
    public interface ITSECommand { }
    public interface ITSEDataManager { }
    public interface ITSEGraphDisplay { }
    public interface ITSEVisualizationXMLReader { }
    public interface ITSLayoutXMLReader { }
    public interface ITSLayoutXMLWriter { }
    public interface ITSLeftToRightOrderConstraint { }
    public interface ITSLeftmostConstraint { }
    public interface ITSLevelRangeConstraint { }
    public interface ITSObjectInspectorEvents { }
    public interface ITSObjectInspectorEvents_Event { }
    public interface ITSOverviewWindowEvents { }
    public interface ITSOverviewWindowEvents_Event { }
    public interface ITSServiceOutputData { }
    public interface ITSVisualizationEvents
    {
        void leftMouseDownOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
        void leftMouseUpOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
        void rightMouseDownOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
        void rightMouseUpOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
        void doubleClickOnObject(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
        void mouseMoveOnObject(ITSGraphObject graphObject, ITSEMouseButton mouseButton, ITSEModKey modKey, int x, int y, ref bool result);
        void layoutPropertyChange(ITSEGraph graph, ref bool result);
        void preLayout(ITSEGraph graph, ITSLayoutStyle layoutStyle, ref bool result);
        void postLayout(ITSEGraph graph, ref bool result);
        void preSelect(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ITSDList fourthList, ITSESelectionType selectionType, ref bool result);
        void postSelect(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ITSDList fourthList, ITSESelectionType selectionType, ref bool result);
        void preScrollZoom(double zoom, double x, double y, ref bool result);
        void postScrollZoom(ref bool result);
        void postDrawMarquee(ITSRect rect, bool flag, ref bool result);
        void switchToStandardTool(ref bool result);
        void dialogClose(ITSEDialogType dialogType);
        void postAddObject(ITSGraphObject graphObject, ref bool result);
        void preAddEdge(ITSENode node, ref bool result);
        void preDeleteObject(ITSGraphObject graphObject, ref bool result);
        void postDeleteObjects(ref bool result);
        void postPaste(ITSGraphObject graphObject, ITSDList firstList, ITSDList secondList, ITSDList thirdList, ref bool result);
        void preTransferObjects(ITSDList firstList, ITSDList secondList, ref bool result);
        void postTransferObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ITSGraphObject graphObject, ref bool result);
        void preMoveObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ref bool result);
        void postMoveObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ref bool result);
        void preResizeObject(ITSGraphObject graphObject, ref bool result);
        void postResizeObject(ITSGraphObject graphObject, ref bool result);
        void preReconnectEdge(ITSEEdge edge, bool flag, ref bool result);
        void postReconnectEdge(ITSEdge edge, ITSNode node, ITSConnector connector, bool flag, ref bool result);
        void postDropObjects(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ref bool result);
        void graphBoundsChange(ITSEGraph graph);
        void readData(ITSEObjectView objectView, ITSEData data, ref bool result);
        void writeData(ITSEObjectView objectView, ITSEDataManager dataManager);
        void postInPlaceEdit(ITSGraphObject graphObject, ref string text, ref bool result);
        void preferenceChange(ref bool result);
        void schemaValidationError(int line, int column, string message);
        void schemaValidationFatalError(int line, int column, string message);
        void schemaValidationWarning(int line, int column, string message);
        void OLEDragDrop(object data, ITSEDragDropEffect effect, int x, int y, ref bool result);
        void OLEDragEnter(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect);
        void OLEDragLeave();
        void OLEDragOver(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect);
        void KeyDown(ref short keyCode, short shift);
        void KeyPress(ref short keyAscii);
        void KeyUp(ref short keyCode, short shift);
        void MouseDown(short button, short shift, int x, int y);
        void MouseMove(short button, short shift, int x, int y);
        void MouseUp(short button, short shift, int x, int y);
    }
    /// <summary>
    /// Empty here, unlike the library's, which declares an event for each method of
    /// ITSVisualizationEvents, so no handler can be attached through it.
    /// </summary>
    public interface ITSVisualizationEvents_Event { }
    /// <summary>
    /// These enums have no named members here, unlike the library's, so any value of them is only
    /// an unnamed integer.
    /// </summary>
    public enum ITSEModKey {  }
    public enum ITSEMouseButton {  }
    public enum ITSEMouseEventType {  }
    public enum ITSLicenseFeature {  }
    public delegate void ITSVisualizationEvents_KeyDownEventHandler(ref short keyCode, short shift);
    public delegate void ITSVisualizationEvents_KeyPressEventHandler(ref short keyAscii);
    public delegate void ITSVisualizationEvents_KeyUpEventHandler(ref short keyCode, short shift);
    public delegate void ITSVisualizationEvents_OLEDragDropEventHandler(object data, ITSEDragDropEffect effect, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_OLEDragEnterEventHandler(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect);
    public delegate void ITSVisualizationEvents_OLEDragOverEventHandler(object data, int keyState, int x, int y, ref ITSEDragDropEffect effect);
    public delegate void ITSVisualizationEvents_doubleClickOnObjectEventHandler(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_leftMouseDownOnObjectEventHandler(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_leftMouseUpOnObjectEventHandler(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_mouseMoveOnObjectEventHandler(ITSGraphObject graphObject, ITSEMouseButton mouseButton, ITSEModKey modKey, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_postDropObjectsEventHandler(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ref bool result);
    public delegate void ITSVisualizationEvents_postInPlaceEditEventHandler(ITSGraphObject graphObject, ref string text, ref bool result);
    public delegate void ITSVisualizationEvents_postMoveObjectsEventHandler(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_postPasteEventHandler(ITSGraphObject graphObject, ITSDList firstList, ITSDList secondList, ITSDList thirdList, ref bool result);
    public delegate void ITSVisualizationEvents_postReconnectEdgeEventHandler(ITSEdge edge, ITSNode node, ITSConnector connector, bool flag, ref bool result);
    public delegate void ITSVisualizationEvents_postSelectEventHandler(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ITSDList fourthList, ITSESelectionType selectionType, ref bool result);
    public delegate void ITSVisualizationEvents_postTransferObjectsEventHandler(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ITSGraphObject graphObject, ref bool result);
    public delegate void ITSVisualizationEvents_preMoveObjectsEventHandler(ITSDList firstList, ITSDList secondList, ITSDList thirdList, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_preSelectEventHandler(ITSDList firstList, ITSDList secondList, ITSDList thirdList, ITSDList fourthList, ITSESelectionType selectionType, ref bool result);
    public delegate void ITSVisualizationEvents_rightMouseDownOnObjectEventHandler(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_rightMouseUpOnObjectEventHandler(ITSGraphObject graphObject, ITSEModKey modKey, int x, int y, ref bool result);
    public delegate void ITSVisualizationEvents_schemaValidationErrorEventHandler(int line, int column, string message);
    public delegate void ITSVisualizationEvents_schemaValidationFatalErrorEventHandler(int line, int column, string message);
    public delegate void ITSVisualizationEvents_schemaValidationWarningEventHandler(int line, int column, string message);
    public delegate void ITSVisualizationEvents_writeDataEventHandler(ITSEObjectView objectView, ITSEDataManager dataManager);
}
