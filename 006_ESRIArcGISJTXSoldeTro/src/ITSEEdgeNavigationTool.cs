/*
 * Declares the COM interop contract for a tool whose settings cover cursors, a magnifying glass,
 * user data and an edge navigation mode. It is reachable by vtable or by DispId through IDispatch.
 * Declaration order fixes the vtable slots, so it must match the COM interface exactly.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The Guid is the IID used by QueryInterface and must match the type library.
    /// </summary>
    [Guid("180034F1-E536-41CB-A691-A8A6954AA85F")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEEdgeNavigationTool : ITSETool
    {
        [DispId(0x60020000)]
        int ID { get; }
        /// <summary>
        /// A settable property's get and set share one DispId, because IDispatch tells property get
        /// from put by invoke flags.
        /// </summary>
        [DispId(0x60020001)]
        string cursorFileName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x60020003)]
        int cursorAppHandle { get; set; }
        [DispId(0x60020005)]
        int cursorID { get; set; }
        [DispId(0x60020007)]
        bool disableHitTestOnMouseMove { get; set; }
        [DispId(0x60020009)]
        string mouseDownCursorFileName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x6002000b)]
        int mouseDownCursorAppHandle { get; set; }
        [DispId(0x6002000d)]
        bool isMagnified { get; set; }
        [DispId(0x6002000f)]
        double magnificationLevel { get; set; }
        [DispId(0x60020011)]
        int magnifyingGlassBorderColor { get; set; }
        [DispId(0x60020013)]
        int magnifyingGlassHeight { get; set; }
        [DispId(0x60020015)]
        int magnifyingGlassWidth { get; set; }
        [DispId(0x60020017)]
        int mouseDownCursorID { get; set; }
        /// <summary>
        /// The object is held as a VARIANT, so a value or any COM object can be attached to the tool.
        /// </summary>
        [DispId(0x60020019)]
        object userObject { [return: MarshalAs(UnmanagedType.Struct)] get; [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(0x6002001b)]
        int userData { get; set; }
        [DispId(0x6002001d)]
        double zoomedMagnificationFactor { get; set; }
        /// <summary>
        /// This crosses as the enum's underlying int, so a value outside the four named modes still
        /// passes the type check.
        /// </summary>
        [DispId(0x60030000)]
        ITSEEdgeNavigationMode edgeNavigationMode { get; set; }
    }
}
