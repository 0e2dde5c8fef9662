/*
 * Exposes a COM edge view to managed code: every member forwards through the runtime to a native
 * object, so no managed body exists. Instances come from ITSEFactory, whose newEdgeView and
 * default edge view properties return this type. clone produces a copy from a given factory and an
 * optional ITSEEdge.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// FDual with FDispatchable lets the object be called both through its vtable and through
    /// IDispatch using the DispIds below. With ComImport, the runtime lays out the vtable in
    /// declaration order, so reordering, inserting or removing members changes which native slot
    /// each call reaches.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("F22413A8-2580-499A-98AE-AEEA0A59B522")]
    [ComImport()]
    public interface ITSEEdgeView : ITSEObjectView
    {
        
        [DispId(1610743808)]
        string className
        {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610743808)]
            get;
        }
        
        [DispId(1610743809)]
        bool showDefaultProperties
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610743809)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1610743809)]
            set;
        }
        
        /// <summary>
        /// A C# caller may omit ownerEdge because it is marked Optional, but factory must always be
        /// given.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        ITSEEdgeView clone([In()] [MarshalAs(UnmanagedType.Interface)] ITSEFactory factory, [Optional()] [In()] [MarshalAs(UnmanagedType.Interface)] ITSEEdge ownerEdge);

        [DispId(1610809345)]
        bool disableDragEdge
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809345)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1610809345)]
            set;
        }
    
        [DispId(1610809347)]
        bool disableReconnectEdge
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809347)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1610809347)]
            set;
        }
    
        /// <summary>
        /// Both sizes are passed by reference in and out, so the caller's variables carry values in
        /// and receive the object's values back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void getArrowHeadSize([In()] [Out()] ref int arrowHeadWidth, [In()] [Out()] ref int arrowHeadHeight);
    
        [DispId(1610809350)]
        ITSEEdge ownerEdge
        {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809350)]
            get;
        }
    
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        void setArrowHeadSize([In()] int arrowHeadWidth, [In()] int arrowHeadHeight);
    
        [DispId(1610809352)]
        int width
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809352)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1610809352)]
            set;
        }
    }
}
