/*
 * Declares the COM dual interface for an exact level constraint, exposed to .NET through a
 * runtime-generated wrapper. Its members follow the native vtable order, including those it
 * inherits through ITSSingleNodeListLayoutConstraint, so the list must keep this sequence. A
 * caller fills the constraint by adding or removing ITSDNode objects, reads them back through
 * nodeList, sets levelNumber, and can test the constraint against a graph with valid.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// <para/>
    /// <para><b> Title: ITSExactLevelConstraint Interface <see cref="T:ESRI.ArcGIS.JTX.SoldeTro.ITSExactLevelConstraint" /></b></para>
    /// <para><b> Description:</b> Represents an exact level constraint in the SoldeTro Graph API. </para>
    /// </summary>
    [Guid("579A65F3-ACE7-46EC-967B-0C8CAF12DC6C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface ITSExactLevelConstraint : ITSSingleNodeListLayoutConstraint
    {
        #region Properties

        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610743808)] get; }

        [DispId(1610809344)]
        string name { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809344)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Plain int; this declaration enforces no range, so any limits come from the native
        /// object.
        /// </summary>
        [DispId(1610809346)]
        int priority { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809346)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809346)] [param: In] set; }

        /// <summary>
        /// Read-only; the enum value crosses COM as its underlying integer.
        /// </summary>
        [DispId(1610874880)]
        ITSConstraintType type { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610874880)] get; }

        #endregion

        #region Methods

        /// <summary>
        /// A null graph is passed as a null interface pointer; a failing HRESULT surfaces as
        /// COMException instead of false.
        /// </summary>
        [DispId(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        bool valid([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

        /// <summary>
        /// Returns an ITSDNode instead of void, so the caller gets the native side's answer back as
        /// an interface wrapper, or null for a null pointer.
        /// </summary>
        [DispId(1610940416)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode addNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        /// <summary>
        /// Takes no arguments and returns nothing, so failure can only surface as a COMException.
        /// </summary>
        [DispId(1610940417)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void clear();

        [DispId(1610940418)]
        ITSDList nodeList { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610940418)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(1610940419)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDNode removeNode([In, MarshalAs(UnmanagedType.Interface)] ITSDNode node);

        /// <summary>
        /// Read-write int carrying the level for this constraint; get and set share one DispId.
        /// </summary>
        [DispId(1611005952)]
        int levelNumber { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1611005952)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1611005952)] [param: In] set; }

        #endregion
    }
}
