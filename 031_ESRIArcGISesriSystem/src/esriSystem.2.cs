/*
 * Declares two COM-imported runtime classes whose members have no managed bodies, so every call is
 * forwarded by the runtime to a native object created from the class identifier in each type's
 * Guid attribute. SystemMouseCursorClass loads a cursor either from an enumerated cursor type or
 * from a file path. TimeClass exposes a date-time value that can be set and queried in many
 * representations, shifted by calendar or clock amounts, compared, cloned, and persisted through
 * XML or streams. Neither class declares managed fields, so all state lives in the native object
 * and carries over between calls on the same instance. The marshalling attributes on each
 * parameter decide how strings, interfaces, variants and structures cross into native code.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System;
    using System.Runtime.InteropServices;

    using System.Runtime.CompilerServices;

    /// <summary>
    /// The Guid is the class identifier used to create the native object for new
    /// SystemMouseCursorClass(), so changing it makes construction target a different or
    /// unregistered class. ClassInterfaceType.None means no class interface is generated, so
    /// callers reach the members through the class itself or the interfaces it lists. FCanCreate
    /// marks the class as creatable.
    /// </summary>
    [Guid("CF0C4485-2091-4E5A-A64C-69E4B802F444"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class SystemMouseCursorClass : SystemMouseCursor, ISystemMouseCursor
    {
        /// <summary>
        /// The enum value is passed by value straight to the native Load; this overload is
        /// unrelated to TimeClass.Load, which reads from a stream.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] esriSystemMouseCursor mouseCursorType);
        
        /// <summary>
        /// The path is marshalled as a COM BSTR, the same string convention every string parameter
        /// in this namespace uses.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string FileName);
    }

    /// <summary>
    /// Creation follows the same rules as the cursor class, keyed on this Guid. ITime2 is
    /// implemented explicitly further down, so its members and the public members with matching
    /// signatures are two separate entry points onto one native object.
    /// </summary>
    [Guid("E1721810-8210-45B1-8590-FC4C911FBA20"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class TimeClass : Time, ITime, ITime2, ITimeOffsetOperator, IXMLSerialize, IXMLVersionSupport, IClone, IPersistStream, IDocumentVersionSupportGEN
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int QueryJulianDayNumber();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetJulianDayNumber([In] int julianDayNumber);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double QueryDayFraction();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetDayFraction([In] double dayFraction);
        
        /// <summary>
        /// A full day holds 86,400 × 1,000,000,000 = 86,400,000,000,000 nanoseconds, far beyond
        /// int's 2,147,483,647, which is why this count and its setter use a 64-bit long; an int
        /// would overflow about 2.1 seconds after midnight.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern long QueryNanosecondsSinceMidnight();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetNanosecondsSinceMidnight([In] long nanosecondsSinceMidnight);
        
        /// <summary>
        /// The other time crosses as an ITime interface pointer, and the result comes back as a
        /// native ITimeDuration; AddDuration and SubtractDuration accept that same interface type,
        /// so a difference taken here can be applied to another time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ITimeDuration SubtractTime([In, MarshalAs(UnmanagedType.Interface)] ITime Time);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SnapToEndOfMonth();

        /// <summary>
        /// ToUTC and ToLocal take no arguments and return nothing, so any effect can only be
        /// observed through later queries on this same instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ToUTC();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ToLocal();
        
        /// <summary>
        /// QueryTimeString and SetFromTimeString are selected by the same esriTimeStringFormat
        /// value; the returned BSTR becomes a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string QueryTimeString([In] esriTimeStringFormat timeStringFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromTimeString([In] esriTimeStringFormat timeStringFormat, [In, MarshalAs(UnmanagedType.BStr)] string timeString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string QueryTimeStringCurrentLocale([In] esriTimeLocaleFormat timeLocaleFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromTimeStringCurrentLocale([In] esriTimeLocaleFormat timeLocaleFormat, [In, MarshalAs(UnmanagedType.BStr)] string timeString);
        
        /// <summary>
        /// The custom query takes a pattern, an int locale identifier and separate AM and PM
        /// symbols. SetFromTimeStringCustom takes the same four leading arguments plus the text to
        /// parse, so the two can be used as a pair with matching settings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string QueryTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)] string timeStringFormat, [In] int LocaleID, [In, MarshalAs(UnmanagedType.BStr)] string amSymbol, [In, MarshalAs(UnmanagedType.BStr)] string pmSymbol);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)] string timeStringFormat, [In] int LocaleID, [In, MarshalAs(UnmanagedType.BStr)] string amSymbol, [In, MarshalAs(UnmanagedType.BStr)] string pmSymbol, [In, MarshalAs(UnmanagedType.BStr)] string timeString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string QueryXMLTimeString([In, MarshalAs(UnmanagedType.Interface)] ITimeReference TimeReference);
        
        /// <summary>
        /// Unlike the other setters this one returns an int, passed straight back from the native
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int SetFromXMLTimeString([In, MarshalAs(UnmanagedType.BStr)] string xmlTimeString);
        
        /// <summary>
        /// QueryIntegerTime and SetFromIntegerTime share one esriIntegerTimeFormat selector and
        /// carry the value as a 64-bit long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern long QueryIntegerTime([In] esriIntegerTimeFormat integerTimeFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromIntegerTime([In] esriIntegerTimeFormat integerTimeFormat, [In] long integerTime);
        
        /// <summary>
        /// UnmanagedType.Struct marshals the object as a COM VARIANT, so the argument must be a
        /// managed type the interop layer can place in a VARIANT, such as a string, a number or a
        /// DateTime; other types fail at the call boundary.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromObject([In, MarshalAs(UnmanagedType.Struct)] object Object);
        
        /// <summary>
        /// By default, interop marshals System.DateTime as an OLE Automation DATE, a double of
        /// whole and fractional days. Values outside what that double can represent cannot
        /// round-trip through QueryOleTime and SetFromOleTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime QueryOleTime();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromOleTime([In] DateTime oleTime);
        
        /// <summary>
        /// WKSDateTime is returned by value as a structure; ComAliasName only records the
        /// type-library name and has no effect on marshalling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")]
        public virtual extern WKSDateTime QueryGregorianTime();
        
        /// <summary>
        /// The structure is passed by reference and marked [In], so the native side receives the
        /// caller's WKSDateTime as input. This method pairs with QueryGregorianTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromGregorianTime([In, ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")] ref WKSDateTime gregorianTime);
        
        /// <summary>
        /// Ticks travel as a 64-bit long in both QueryTicks and SetFromTicks.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern long QueryTicks();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromTicks([In] long ticks);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromCurrentLocalTime();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetFromCurrentUtcTime();
        
        /// <summary>
        /// The other operand is an ITime interface pointer, so any object implementing ITime can be
        /// compared, not only a TimeClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int Compare([In, MarshalAs(UnmanagedType.Interface)] ITime otherTime);

        /// <summary>
        /// These component properties exist only on ITime2, so they are reachable only through an
        /// ITime2 reference, for example ((ITime2)t).Month = 3. Each get and set accessor is its
        /// own native call, and short caps each value at 32,767.
        /// </summary>
        extern short ITime2.Year {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        extern short ITime2.Month {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        extern short ITime2.Day {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        extern short ITime2.Hour {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        extern short ITime2.Minute {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        extern short ITime2.Second {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// Unlike the since-midnight count this is an int. That holds up to 2,147,483,647, enough
        /// for a sub-second count of at most 999,999,999 but not for a whole day.
        /// </summary>
        extern int ITime2.Nanoseconds {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }
        
        /// <summary>
        /// These explicit ITime2 members repeat the public ones above. A call through an ITime2
        /// reference lands here, while a call on a TimeClass variable lands on the public member,
        /// so signatures and marshalling must be changed in both places together or the two paths
        /// diverge.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int ITime2.QueryJulianDayNumber();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetJulianDayNumber([In] int julianDayNumber);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern double ITime2.QueryDayFraction();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetDayFraction([In] double dayFraction);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern long ITime2.QueryNanosecondsSinceMidnight();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetNanosecondsSinceMidnight([In] long nanosecondsSinceMidnight);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        extern ITimeDuration ITime2.SubtractTime([In, MarshalAs(UnmanagedType.Interface)] ITime Time);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SnapToEndOfMonth();

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.ToUTC();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.ToLocal();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string ITime2.QueryTimeString([In] esriTimeStringFormat timeStringFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromTimeString([In] esriTimeStringFormat timeStringFormat, [In, MarshalAs(UnmanagedType.BStr)] string timeString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string ITime2.QueryTimeStringCurrentLocale([In] esriTimeLocaleFormat timeLocaleFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromTimeStringCurrentLocale([In] esriTimeLocaleFormat timeLocaleFormat, [In, MarshalAs(UnmanagedType.BStr)] string timeString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string ITime2.QueryTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)] string timeStringFormat, [In] int LocaleID, [In, MarshalAs(UnmanagedType.BStr)] string amSymbol, [In, MarshalAs(UnmanagedType.BStr)] string pmSymbol);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)] string timeStringFormat, [In] int LocaleID, [In, MarshalAs(UnmanagedType.BStr)] string amSymbol, [In, MarshalAs(UnmanagedType.BStr)] string pmSymbol, [In, MarshalAs(UnmanagedType.BStr)] string timeString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string ITime2.QueryXMLTimeString([In, MarshalAs(UnmanagedType.Interface)] ITimeReference TimeReference);
        
        /// <summary>
        /// Keeps the same int return as the public SetFromXMLTimeString.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int ITime2.SetFromXMLTimeString([In, MarshalAs(UnmanagedType.BStr)] string xmlTimeString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern long ITime2.QueryIntegerTime([In] esriIntegerTimeFormat integerTimeFormat);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromIntegerTime([In] esriIntegerTimeFormat integerTimeFormat, [In] long integerTime);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromObject([In, MarshalAs(UnmanagedType.Struct)] object Object);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern DateTime ITime2.QueryOleTime();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromOleTime([In] DateTime oleTime);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")]
        extern WKSDateTime ITime2.QueryGregorianTime();
        
        /// <summary>
        /// Keeps the same by-reference [In] structure passing as the public SetFromGregorianTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromGregorianTime([In, ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")] ref WKSDateTime gregorianTime);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern long ITime2.QueryTicks();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromTicks([In] long ticks);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromCurrentLocalTime();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ITime2.SetFromCurrentUtcTime();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int ITime2.Compare([In, MarshalAs(UnmanagedType.Interface)] ITime otherTime);

        /// <summary>
        /// The get_ prefix with SpecialName makes this the getter of a COM property that takes an
        /// argument. C# cannot declare such a property by name, so it is exposed as a method that
        /// takes startDayOfWeek as a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        public virtual extern short get_WeekOfYear([In] short startDayOfWeek);
        
        /// <summary>
        /// Accepts any ITimeDuration, including the one returned by SubtractTime.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDuration([In, MarshalAs(UnmanagedType.Interface)] ITimeDuration TimeDuration);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SubtractDuration([In, MarshalAs(UnmanagedType.Interface)] ITimeDuration TimeDuration);
        
        /// <summary>
        /// Only AddYears and AddMonths take the end-of-month and invalid-date flags and return a
        /// result. In COM interop a bool return is marshalled as VARIANT_BOOL by default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool AddYears([In] double Value, [In] bool preserveEndOfMonth, [In] bool goForwardOnInvalidDate);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool AddMonths([In] double Value, [In] bool preserveEndOfMonth, [In] bool goForwardOnInvalidDate);
        
        /// <summary>
        /// The week through millisecond steps take a fractional double and return nothing, so 1.5
        /// is a valid amount.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddWeeks([In] double Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDays([In] double Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddHours([In] double Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddMinutes([In] double Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddSeconds([In] double Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddMilliseconds([In] double Value);
        
        /// <summary>
        /// Takes a long rather than a double because a double holds whole numbers exactly only up
        /// to 9,007,199,254,740,992. A long keeps nanosecond counts exact up to
        /// 9,223,372,036,854,775,807.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddNanoseconds([In] long Value);
        
        /// <summary>
        /// Serialize and Deserialize work through the same IXMLSerializeData interface, so the data
        /// written by one is what the other reads.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        
        /// <summary>
        /// Clone returns the new native object as IClone; callers cast it to ITime or ITime2 to use
        /// it as a time. Assign copies state from another IClone into this instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        
        /// <summary>
        /// IsEqual and IsIdentical both take an IClone, so they accept any cloneable object, not
        /// only a TimeClass.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        
        /// <summary>
        /// This and the following members implement IPersistStream; the class identifier is written
        /// to the out Guid.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        
        /// <summary>
        /// IsDirty is declared void, so no result is returned to the managed caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        
        /// <summary>
        /// Load and Save operate on the same IStream interface type, so a stream written by Save
        /// can be passed back to Load.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        
        /// <summary>
        /// fClearDirty is an int in the COM BOOL convention, where zero means false and any nonzero
        /// value means true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        
        /// <summary>
        /// The size estimate is written to an out _ULARGE_INTEGER structure, not returned as a
        /// managed integer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        
        /// <summary>
        /// The document version is an esriArcGISVersion value; the bool result uses the same
        /// default marshalling as AddYears.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsSupportedAtVersion([In] esriArcGISVersion docVersion);
        
        /// <summary>
        /// The result crosses as a VARIANT and arrives as a managed object, so callers must test
        /// its runtime type before using it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ConvertToSupportedObject([In] esriArcGISVersion docVersion);
    }
}
