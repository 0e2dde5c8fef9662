/*
 * Declares a COM factory interface that builds time zone and locale objects from Windows IDs or
 * locale IDs and maps between Windows and Olson IDs. It also exposes first and next accessors for
 * walking the known zones and locales, and passes strings as BSTRs.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("1b4768dd-508e-4946-ab04-e042dfceb29f"), TypeLibType(TypeLibTypeFlags.FOleAutomation), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ITimeZoneFactory
    {
        [return: MarshalAs(UnmanagedType.Interface)]
        ITimeZoneInfo CreateTimeZoneInfoFromWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        [return: MarshalAs(UnmanagedType.Interface)]
        ITimeReference CreateTimeReferenceFromWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        [return: MarshalAs(UnmanagedType.BStr)]
        string QueryTimeZoneWindowsIDFromOlsonID([In, MarshalAs(UnmanagedType.BStr)] string olsonID);
        string[] QueryTimeZoneOlsonIDsFromWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        [return: MarshalAs(UnmanagedType.BStr)]
        string QueryLocalTimeZoneWindowsID();
        [DispId(0x60010005)]
        string FirstTimeZoneWindowsID { [return: MarshalAs(UnmanagedType.BStr)] get; }
        /// <summary>
        /// IndexerName makes the indexer's accessor get_NextTimeZoneWindowsID, so the native
        /// accessor is keyed by the current Windows ID.
        /// </summary>
        [IndexerName("NextTimeZoneWindowsID"), DispId(0x60010006)]
        string this[[In, MarshalAs(UnmanagedType.BStr)] string currentTimeZoneWindowsID] { [return: MarshalAs(UnmanagedType.BStr)] get; }
        [DispId(0x60010007)]
        int FirstLocaleID { get; }
        /// <summary>
        /// This is a plain method named like an accessor, since C# cannot declare a named property
        /// with a parameter. It takes the current locale ID.
        /// </summary>
        int get_NextLocaleID([In] int currenteLocaleID);
        [return: MarshalAs(UnmanagedType.Interface)]
        ILocaleInfo CreateLocaleInfoFromLocaleID([In] int LocaleID);
        bool IsValidTimeZoneWindowsID([In, MarshalAs(UnmanagedType.BStr)] string WindowsID);
        bool IsValidLocaleID([In] int LocaleID);
    }
}
