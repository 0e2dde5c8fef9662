/*
 * Wraps a creatable native class that implements the geodatabase IWorkspaceEditEvents callbacks.
 * There is one method per edit event: starting and stopping an edit session, and starting,
 * aborting, stopping, undoing and redoing an edit operation. Each method is an extern call into
 * the native object. The two session callbacks carry a bool, telling whether undo/redo is enabled
 * on start and whether edits are saved on stop.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;

    [Guid("B269A1C6-72FB-4374-B6F5-368C87489709")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    public class WorkspaceEditEventsProxyClass : IWorkspaceEditEvents, WorkspaceEditEventsProxy
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnStartEditing([In] bool withUndoRedo);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnStopEditing([In] bool saveEdits);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnStartEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnAbortEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnStopEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnUndoEditOperation();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void OnRedoEditOperation();
    }
}
