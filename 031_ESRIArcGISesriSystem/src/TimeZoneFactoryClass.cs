/*
 * Wraps a native COM factory that turns Windows time-zone IDs into time-zone info and
 * time-reference objects, maps between Windows and Olson IDs, and walks Windows IDs and locale
 * IDs. It also builds locale info, validates IDs, and reloads or saves time zones by file name.
 * Many members are declared twice, once public and once as an explicit ITimeZoneFactory2 member,
 * and both forms call into the same native object created from the class Guid. Strings cross the
 * boundary as BSTRs.
 */
namespace ESRI.ArcGIS.esriSystem
{
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


[Guid("C559680F-9FAE-4967-938A-33548BC5EBA0")]
[TypeLibType(TypeLibTypeFlags.FCanCreate)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport()]
public class TimeZoneFactoryClass : 
	ESRI.ArcGIS.esriSystem.TimeZoneFactory
	, ITimeZoneFactory
	, ITimeZoneFactory2
{
	[MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	public virtual extern ITimeZoneInfo CreateTimeZoneInfoFromWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	public virtual extern ITimeReference CreateTimeReferenceFromWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.BStr)]
	public virtual extern string QueryTimeZoneWindowsIDFromOlsonID([In, MarshalAs(UnmanagedType.BStr)]  string olsonID);

    /// <summary>
    /// No MarshalAs is given on the string[] result, so the runtime's default array marshaling
    /// decides how the native list becomes managed strings.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
	public virtual extern string[] QueryTimeZoneOlsonIDsFromWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.BStr)]
	public virtual extern string QueryLocalTimeZoneWindowsID();

    /// <summary>
    /// Read-only, with no setter. Its value is a Windows ID string that can be passed to the
    /// indexer below as its current ID.
    /// </summary>
    public virtual extern string FirstTimeZoneWindowsID
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        get;
	}

    /// <summary>
    /// IndexerName renames the compiled indexer from Item to NextTimeZoneWindowsID, while C#
    /// callers still write factory[currentId]. Because all of a class's indexers must share one
    /// name, NextLocaleID below cannot be declared as a second indexer.
    /// </summary>
    [IndexerName("NextTimeZoneWindowsID")]
    public virtual extern string this[[In, MarshalAs(UnmanagedType.BStr)] string currentTimeZoneWindowsID]
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        get;
	}

    public virtual extern int FirstLocaleID
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
    }

    /// <summary>
    /// SpecialName marks this as the raw getter of the indexed NextLocaleID property, called
    /// directly as get_NextLocaleID(id). It takes a current locale ID and returns an int from the
    /// native factory.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
	[SpecialName]
		public virtual extern int get_NextLocaleID([In]  int currenteLocaleID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	public virtual extern ILocaleInfo CreateLocaleInfoFromLocaleID([In]  int LocaleID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	public virtual extern bool IsValidTimeZoneWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	public virtual extern bool IsValidLocaleID([In]  int LocaleID);

	/// <summary>
	/// These explicit members answer only through an ITimeZoneFactory2 reference. Each declares its
	/// own native slot rather than calling the public method of the same name.
	/// </summary>
	[MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	extern ITimeZoneInfo ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.CreateTimeZoneInfoFromWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	extern ITimeReference ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.CreateTimeReferenceFromWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.BStr)]
	extern string ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.QueryTimeZoneWindowsIDFromOlsonID([In, MarshalAs(UnmanagedType.BStr)]  string olsonID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	extern string[] ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.QueryTimeZoneOlsonIDsFromWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.BStr)]
	extern string ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.QueryLocalTimeZoneWindowsID();

    extern string ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.FirstTimeZoneWindowsID
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        get;
	}

    /// <summary>
    /// Indexer taking the current Windows ID and returning the following one; it has only a getter.
    /// </summary>
    extern string ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.this[[In, MarshalAs(UnmanagedType.BStr)] string currentTimeZoneWindowsID]
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        get;
	}

    extern int ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.FirstLocaleID
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        get;
    }

    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	extern ILocaleInfo ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.CreateLocaleInfoFromLocaleID([In]  int LocaleID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	extern bool ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.IsValidTimeZoneWindowsID([In, MarshalAs(UnmanagedType.BStr)]  string WindowsID);

    [MethodImpl(MethodImplOptions.InternalCall)]
	extern bool ESRI.ArcGIS.esriSystem.ITimeZoneFactory2.IsValidLocaleID([In]  int LocaleID);

    /// <summary>
    /// QueryLocalTimeReference, ReloadTimeZones and SaveTimeZones have no explicit
    /// ITimeZoneFactory2 twin here. The exactMatch flag is passed to native code unchanged.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
	[return: MarshalAs(UnmanagedType.Interface)]
	public virtual extern ITimeReference QueryLocalTimeReference([In]  bool exactMatch);

    /// <summary>
    /// The file is named only by a BSTR path; no stream or handle is passed from managed code.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ReloadTimeZones([In, MarshalAs(UnmanagedType.BStr)]  string FileName);

    [MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveTimeZones([In, MarshalAs(UnmanagedType.BStr)]  string FileName);
}
}
