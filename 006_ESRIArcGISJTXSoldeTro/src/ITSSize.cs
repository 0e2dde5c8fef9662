/*
 * Exposes a native object's position and dimensions to managed code through COM interop, as
 * integer x, y, width and height properties plus resize and scale operations. Every member is an
 * InternalCall stub, so the native object does the work. The vtable slots follow the declaration
 * order, so inserting or reordering members would shift calls onto other native methods.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ComImport]
    [Guid("54E5752D-59E2-48D3-B7B4-1AA53257D23B")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSSize : ITSObject
    {
        [DispId(1610743808)]
        int ID { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get; }
        [DispId(1610809344)]
        int height { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] [param: In] set; }
        /// <summary>
        /// Width comes before height here, and because both are int, swapped arguments still
        /// compile.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)]
        void resize([In] int resizeToWidth, [In] int resizeToHeight);
        /// <summary>
        /// The factor is a double even though every size property here is an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809347)]
        void scale([In] double scaleFactor);
        [DispId(1610809348)]
        int width { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)] [param: In] set; }
        [DispId(1610809350)]
        int x { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)] [param: In] set; }
        [DispId(1610809352)]
        int y { [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)] [param: In] set; }
    }
}
