/*
 * Extends ITimeZoneFactory with a lookup for the local time reference and with loading and saving
 * of time zone data through a named file. Every base member is redeclared with new in the same
 * order, because COM interop does not append inherited members to a derived interface's vtable.
 * The three added methods take the slots after them.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("4caa06be-7199-40b3-adb6-78bae35d5227"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface ITimeZoneFactory2 : ITimeZoneFactory
    {
        /// <summary>
        /// Keep these declarations in step with ITimeZoneFactory, including attributes and DispIds.
        /// Any difference in order or signature misaligns calls to the native object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        new ITimeZoneInfo CreateTimeZoneInfoFromWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        [return: MarshalAs(UnmanagedType.Interface)]
        new ITimeReference CreateTimeReferenceFromWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        [return: MarshalAs(UnmanagedType.BStr)]
        new string QueryTimeZoneWindowsIDFromOlsonID([In, MarshalAs(UnmanagedType.BStr)] string olsonID);
        new string[] QueryTimeZoneOlsonIDsFromWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        [return: MarshalAs(UnmanagedType.BStr)]
        new string QueryLocalTimeZoneWindowsID();
        [DispId(0x60010005)]
        new string FirstTimeZoneWindowsID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [IndexerName("NextTimeZoneWindowsID"), DispId(0x60010006)]
        new string this[[In, MarshalAs(UnmanagedType.BStr)] string currentTimeZoneWindowsID] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60010007)]
        new int FirstLocaleID { get; }
        new int get_NextLocaleID([In] int currenteLocaleID);
        [return: MarshalAs(UnmanagedType.Interface)]
        new ILocaleInfo CreateLocaleInfoFromLocaleID([In] int LocaleID);
        new bool IsValidTimeZoneWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        new bool IsValidLocaleID([In] int LocaleID);
        [return: MarshalAs(UnmanagedType.Interface)]
        ITimeReference QueryLocalTimeReference([In] bool exactMatch);
        /// <summary>
        /// Both file operations pass the name as a BSTR and return nothing, so a failure surfaces
        /// only as a COM exception from the call.
        /// </summary>
        void ReloadTimeZones([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        void SaveTimeZones([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }
}
