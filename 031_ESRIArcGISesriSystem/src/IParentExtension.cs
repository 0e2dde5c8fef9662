/*
 * Imports a COM interface that exposes a count of child IExtension objects and an integer indexer
 * that returns each one.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation), Guid("D3AE4638-5C68-4F1B-AADF-8BEC8DEB4F8B"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IParentExtension
    {
        [DispId(0x60020000)]
        int ChildCount
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// IndexerName gives this C# indexer the property name Child for other .NET languages in
        /// place of the default Item. Its getter takes an int and returns an IExtension interface
        /// pointer.
        /// </summary>
        [DispId(0x60020001)]
        [IndexerName("Child")]
        IExtension this[[In] int Index]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
