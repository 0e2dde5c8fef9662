using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{

	/// <remarks>
	/// ITime provides access to time, based on the Gregorian calendar.</remarks>
	[ComImport]
	[Guid("66810D21-8DE0-44EE-B26E-465AC09F161F")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType((TypeLibTypeFlags.FOleAutomation))]
	public interface ITime
	{
		/// <summary>QueryJulianDayNumber(
		/// </summary>
		int QueryJulianDayNumber();
		/// <summary>SetJulianDayNumber(
		/// </summary>
		void SetJulianDayNumber([In]int julianDayNumber);
		/// <summary>QueryDayFraction(
		/// </summary>
		double QueryDayFraction();
		/// <summary>SetDayFraction(
		/// </summary>
		void SetDayFraction([In]double dayFraction);
		/// <summary>QueryNanosecondsSinceMidnight(
		/// </summary>
		long QueryNanosecondsSinceMidnight();
		/// <summary>SetNanosecondsSinceMidnight(
		/// </summary>
		void SetNanosecondsSinceMidnight([In]long nanosecondsSinceMidnight);
		/// <summary>SubtractTime(
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ITimeDuration SubtractTime([In, MarshalAs(UnmanagedType.Interface)]ITime Time);
		/// <summary>SnapToEndOfMonth(
		/// </summary>
		void SnapToEndOfMonth();
		/// <summary>ToUTC(
		/// </summary>
		void ToUTC();
		/// <summary>ToLocal(
		/// </summary>
		void ToLocal();
		/// <summary>QueryTimeString(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryTimeString([In]esriTimeStringFormat timeStringFormat);
		/// <summary>SetFromTimeString(
		/// </summary>
		void SetFromTimeString([In]esriTimeStringFormat timeStringFormat, [In, MarshalAs(UnmanagedType.BStr)]string timeString);
		/// <summary>QueryTimeStringCurrentLocale(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryTimeStringCurrentLocale([In]esriTimeLocaleFormat timeLocaleFormat);
		/// <summary>SetFromTimeStringCurrentLocale(
		/// </summary>
		void SetFromTimeStringCurrentLocale([In]esriTimeLocaleFormat timeLocaleFormat, [In, MarshalAs(UnmanagedType.BStr)]string timeString);
		/// <summary>QueryTimeStringCustom(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)]string timeStringFormat, [In]int LocaleID, [In, MarshalAs(UnmanagedType.BStr)]string amSymbol, [In, MarshalAs(UnmanagedType.BStr)]string pmSymbol);
		/// <summary>SetFromTimeStringCustom(
		/// </summary>
		void SetFromTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)]string timeStringFormat, [In]int LocaleID, [In, MarshalAs(UnmanagedType.BStr)]string amSymbol, [In, MarshalAs(UnmanagedType.BStr)]string pmSymbol, [In, MarshalAs(UnmanagedType.BStr)]string timeString);
		/// <summary>QueryXMLTimeString(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryXMLTimeString([In, MarshalAs(UnmanagedType.Interface)]ITimeReference TimeReference);
		/// <summary>SetFromXMLTimeString(
		/// </summary>
		int SetFromXMLTimeString([In, MarshalAs(UnmanagedType.BStr)]string xmlTimeString);
		/// <summary>QueryIntegerTime(
		/// </summary>
		long QueryIntegerTime([In]esriIntegerTimeFormat integerTimeFormat);
		/// <summary>SetFromIntegerTime(
		/// </summary>
		void SetFromIntegerTime([In]esriIntegerTimeFormat integerTimeFormat, [In]long integerTime);
		/// <summary>SetFromObject(
		/// </summary>
		void SetFromObject([In, MarshalAs(UnmanagedType.Struct)]object Object);
		/// <summary>QueryOleTime(
		/// </summary>
		System.DateTime QueryOleTime();
		/// <summary>SetFromOleTime(
		/// </summary>
		void SetFromOleTime([In]System.DateTime oleTime);
		/// <summary>QueryGregorianTime(
		/// </summary>
		[return: ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")]
		WKSDateTime QueryGregorianTime();
		/// <summary>SetFromGregorianTime(
		/// </summary>
		void SetFromGregorianTime([In, ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")] ref WKSDateTime gregorianTime);
		/// <summary>QueryTicks(
		/// </summary>
		long QueryTicks();
		/// <summary>SetFromTicks(
		/// </summary>
		void SetFromTicks([In]long ticks);
		/// <summary>SetFromCurrentLocalTime(
		/// </summary>
		void SetFromCurrentLocalTime();
		/// <summary>SetFromCurrentUtcTime(
		/// </summary>
		void SetFromCurrentUtcTime();
		/// <summary>Compare(
		/// </summary>
		int Compare([In, MarshalAs(UnmanagedType.Interface)]ITime otherTime);
	}
	/// <remarks>
	/// ITime2 adds the ability to manipulate the Gregorian time components directly, as read/write properties.<para>All components are read/write, therefore, these components can also be used to build a Gregorian date.</para></remarks>
	[ComImport]
	[Guid("30EAE8E1-26B2-4E57-A3F2-8AE7C7DB2455")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType((TypeLibTypeFlags.FOleAutomation))]
	public interface ITime2 : ITime
	{
		/// <summary>Year(
		/// </summary>
		[DispId(1610678272)]
		short Year
		{
			// Members of a ComImport interface are called by vtable slot, so this getter and the
			// setter below must stay in this order and stay first in ITime2. Moving or inserting a
			// member shifts every later slot and makes calls reach the wrong native method.
			get;
			// The In attribute marshals the value one way only, from caller to the native object.
			// Changes made on the native side are never copied back into the caller's variable.
			[param: In]
			set;
		}
		/// <summary>Month(
		/// </summary>
		[DispId(1610678274)]
		short Month
		{
			// Each property takes two slots, getter then setter, so the DispIds step by two from
			// Year onward. A new property placed between these would break that pattern and the
			// slot order.
			get;
			// Setting one component alone leaves the other components as they were. To build a
			// full date, set every component the caller depends on rather than assuming the rest
			// are reset.
			[param: In]
			set;
		}
		/// <summary>Day(
		/// </summary>
		[DispId(1610678276)]
		short Day
		{
			// Day is a short like the other calendar components. Values read here pass through as
			// 16-bit numbers, so callers that widen them to int lose nothing.
			get;
			// Year, Month and Day are separate writes. Any check the native object makes on
			// day-of-month can only see the values already set when this setter is called, so the
			// order of writes can matter.
			[param: In]
			set;
		}
		/// <summary>Hour(
		/// </summary>
		[DispId(1610678278)]
		short Hour
		{
			// Hour, Minute and Second are shorts as well. Only Nanoseconds below is declared as an
			// int.
			get;
			// Only the shown signature fixes the type. Range checks on hour values, if any, happen
			// in the native object.
			[param: In]
			set;
		}
		/// <summary>Minute(
		/// </summary>
		[DispId(1610678280)]
		short Minute
		{
			// The order is kept here for the same vtable reason given at Year.
			get;
			// The In attribute here has the same one-way effect described at Year.
			[param: In]
			set;
		}
		/// <summary>Second(
		/// </summary>
		[DispId(1610678282)]
		short Second
		{
			// Second holds whole seconds. Finer parts of the time are carried by Nanoseconds, not
			// by a fraction of this value.
			get;
			// When setting a time of day, write Second and Nanoseconds together so the two parts
			// stay consistent.
			[param: In]
			set;
		}
		/// <summary>Nanoseconds(
		/// </summary>
		[DispId(1610678284)]
		int Nanoseconds
		{
			// Nanoseconds is an int because it holds only the part of the time below one second.
			// The full time since midnight in nanoseconds is a long, returned by
			// QueryNanosecondsSinceMidnight.
			get;
			// This is the last property in the interface. The methods redeclared after it follow
			// its setter in slot order. ITime2 repeats the ITime methods because .NET interop does
			// not take vtable slots from a base interface, so those declarations must keep ITime's
			// exact order and signatures.
			[param: In]
			set;
		}
		/// <summary>QueryJulianDayNumber(
		/// </summary>
		int QueryJulianDayNumber();
		/// <summary>SetJulianDayNumber(
		/// </summary>
		void SetJulianDayNumber([In]int julianDayNumber);
		/// <summary>QueryDayFraction(
		/// </summary>
		double QueryDayFraction();
		/// <summary>SetDayFraction(
		/// </summary>
		void SetDayFraction([In]double dayFraction);
		/// <summary>QueryNanosecondsSinceMidnight(
		/// </summary>
		long QueryNanosecondsSinceMidnight();
		/// <summary>SetNanosecondsSinceMidnight(
		/// </summary>
		void SetNanosecondsSinceMidnight([In]long nanosecondsSinceMidnight);
		/// <summary>SubtractTime(
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ITimeDuration SubtractTime([In, MarshalAs(UnmanagedType.Interface)]ITime Time);
		/// <summary>SnapToEndOfMonth(
		/// </summary>
		void SnapToEndOfMonth();
		/// <summary>ToUTC(
		/// </summary>
		void ToUTC();
		/// <summary>ToLocal(
		/// </summary>
		void ToLocal();
		/// <summary>QueryTimeString(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryTimeString([In]esriTimeStringFormat timeStringFormat);
		/// <summary>SetFromTimeString(
		/// </summary>
		void SetFromTimeString([In]esriTimeStringFormat timeStringFormat, [In, MarshalAs(UnmanagedType.BStr)]string timeString);
		/// <summary>QueryTimeStringCurrentLocale(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryTimeStringCurrentLocale([In]esriTimeLocaleFormat timeLocaleFormat);
		/// <summary>SetFromTimeStringCurrentLocale(
		/// </summary>
		void SetFromTimeStringCurrentLocale([In]esriTimeLocaleFormat timeLocaleFormat, [In, MarshalAs(UnmanagedType.BStr)]string timeString);
		/// <summary>QueryTimeStringCustom(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)]string timeStringFormat, [In]int LocaleID, [In, MarshalAs(UnmanagedType.BStr)]string amSymbol, [In, MarshalAs(UnmanagedType.BStr)]string pmSymbol);
		/// <summary>SetFromTimeStringCustom(
		/// </summary>
		void SetFromTimeStringCustom([In, MarshalAs(UnmanagedType.BStr)]string timeStringFormat, [In]int LocaleID, [In, MarshalAs(UnmanagedType.BStr)]string amSymbol, [In, MarshalAs(UnmanagedType.BStr)]string pmSymbol, [In, MarshalAs(UnmanagedType.BStr)]string timeString);
		/// <summary>QueryXMLTimeString(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryXMLTimeString([In, MarshalAs(UnmanagedType.Interface)]ITimeReference TimeReference);
		/// <summary>SetFromXMLTimeString(
		/// </summary>
		int SetFromXMLTimeString([In, MarshalAs(UnmanagedType.BStr)]string xmlTimeString);
		/// <summary>QueryIntegerTime(
		/// </summary>
		long QueryIntegerTime([In]esriIntegerTimeFormat integerTimeFormat);
		/// <summary>SetFromIntegerTime(
		/// </summary>
		void SetFromIntegerTime([In]esriIntegerTimeFormat integerTimeFormat, [In]long integerTime);
		/// <summary>SetFromObject(
		/// </summary>
		void SetFromObject([In, MarshalAs(UnmanagedType.Struct)]object Object);
		/// <summary>QueryOleTime(
		/// </summary>
		System.DateTime QueryOleTime();
		/// <summary>SetFromOleTime(
		/// </summary>
		void SetFromOleTime([In]System.DateTime oleTime);
		/// <summary>QueryGregorianTime(
		/// </summary>
		[return: ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")]
		WKSDateTime QueryGregorianTime();
		/// <summary>SetFromGregorianTime(
		/// </summary>
		void SetFromGregorianTime([In, ComAliasName("ESRI.ArcGIS.esriSystem.WKSDateTime")] ref WKSDateTime gregorianTime);
		/// <summary>QueryTicks(
		/// </summary>
		long QueryTicks();
		/// <summary>SetFromTicks(
		/// </summary>
		void SetFromTicks([In]long ticks);
		/// <summary>SetFromCurrentLocalTime(
		/// </summary>
		void SetFromCurrentLocalTime();
		/// <summary>SetFromCurrentUtcTime(
		/// </summary>
		void SetFromCurrentUtcTime();
		/// <summary>Compare(
		/// </summary>
		int Compare([In, MarshalAs(UnmanagedType.Interface)]ITime otherTime);
		/// <summary>get_WeekOfYear(
		/// </summary>
		short get_WeekOfYear([In]short startDayOfWeek);
	}
	/// <remarks>
	/// The ITimeDuration interface provides access to a period of time between two time instants.<para>A time duration is used to provide the representation of a continuous amount of time between two specified exact moments in time. These moments can be in the past, present or the future; and might represent a period of time of any length. The duration might represent a measure of time relative to earth (solar time), such as a decade (or decades), year (or years), day (or days), hour (or hours), minute (or minutes), second (or seconds), millisecond (or milliseconds), or any combination thereof.</para></remarks>
	[ComImport]
	[Guid("953DC994-AA0D-4193-9C1F-469B60D61711")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType((TypeLibTypeFlags.FOleAutomation))]
	public interface ITimeDuration
	{
		/// <summary>QueryWKSTimeDuration(
		/// </summary>
		[return: ComAliasName("ESRI.ArcGIS.esriSystem.WKSTimeDuration")]
		WKSTimeDuration QueryWKSTimeDuration();
		/// <summary>SetFromWKSTimeDuration(
		/// </summary>
		void SetFromWKSTimeDuration([In, ComAliasName("ESRI.ArcGIS.esriSystem.WKSTimeDuration")]
			ref WKSTimeDuration TimeDuration);
		/// <summary>QueryXMLTimeDurationString(
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QueryXMLTimeDurationString();
		/// <summary>SetFromXMLTimeDurationString(
		/// </summary>
		void SetFromXMLTimeDurationString([In, MarshalAs(UnmanagedType.BStr)]
			string xmlTimeDurationString);
		/// <summary>AddWeeks(
		/// </summary>
		void AddWeeks([In]double Value);
		/// <summary>AddDays(
		/// </summary>
		void AddDays([In]double Value);
		/// <summary>AddHours(
		/// </summary>
		void AddHours([In]double Value);
		/// <summary>AddMinutes(
		/// </summary>
		void AddMinutes([In]double Value);
		/// <summary>AddSeconds(
		/// </summary>
		void AddSeconds([In]double Value);
		/// <summary>AddMilliseconds(
		/// </summary>
		void AddMilliseconds([In]double Value);
		/// <summary>AddNanoseconds(
		/// </summary>
		void AddNanoseconds([In]long Value);
		/// <summary>QueryTotalDays(
		/// </summary>
		double QueryTotalDays();
		/// <summary>QueryTotalHours(
		/// </summary>
		double QueryTotalHours();
		/// <summary>QueryTotalMinutes(
		/// </summary>
		double QueryTotalMinutes();
		/// <summary>QueryTotalSeconds(
		/// </summary>
		double QueryTotalSeconds();
		/// <summary>QueryDayFraction(
		/// </summary>
		double QueryDayFraction();
		/// <summary>SetDayFraction(
		/// </summary>
		void SetDayFraction([In]double dayFraction);
		/// <summary>QueryDayFractionNanoseconds(
		/// </summary>
		long QueryDayFractionNanoseconds();
		/// <summary>SetDayFractionNanoseconds(
		/// </summary>
		void SetDayFractionNanoseconds([In]long dayFractionNanoseconds);
		/// <summary>QueryTicks(
		/// </summary>
		long QueryTicks();
		/// <summary>SetFromTicks(
		/// </summary>
		void SetFromTicks([In]long ticks);
		/// <summary>Reset(
		/// </summary>
		void Reset();
		/// <summary>Scale(
		/// </summary>
		void Scale([In]double scaleFactor);
		/// <summary>AddDuration(
		/// </summary>
		void AddDuration([In, MarshalAs(UnmanagedType.Interface)]ITimeDuration TimeDuration);
		/// <summary>SubtractDuration(
		/// </summary>
		void SubtractDuration([In, MarshalAs(UnmanagedType.Interface)]ITimeDuration TimeDuration);
		/// <summary>IsZero(
		/// </summary>
		bool IsZero();
		/// <summary>Compare(
		/// </summary>
		int Compare([In, MarshalAs(UnmanagedType.Interface)]ITimeDuration otherDuration);
	}
	/// <remarks>
	/// The ITimeExtent interface provides access to a range of time instants (time extent).</remarks>
	[ComImport]
	[Guid("BD724B95-018F-4367-9883-9560D92293A7")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType((TypeLibTypeFlags.FOleAutomation))]
	public interface ITimeExtent : ITimeValue
	{

		/// <summary>TimeReference
		/// </summary>
		new ITimeReference TimeReference { [return: MarshalAs(UnmanagedType.Interface)] get; [param: MarshalAs(UnmanagedType.Interface), In] set; }
		/// <summary>Project(
		/// </summary>
		void Project([In, MarshalAs(UnmanagedType.Interface)]ITimeReference TimeReference);
		/// <summary>ProjectToUTC(
		/// </summary>
		void ProjectToUTC();
		/// <summary>ProjectFromUTC(
		/// </summary>
		void ProjectFromUTC();
		/// <summary>SetExtent(
		/// </summary>
		void SetExtent([In, MarshalAs(UnmanagedType.Interface)]ITime StartTime, [In, MarshalAs(UnmanagedType.Interface)]ITime EndTime);
		/// <summary>QueryTimeDuration(
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ITimeDuration QueryTimeDuration();
		/// <summary>Union(
		/// </summary>
		void Union([In, MarshalAs(UnmanagedType.Interface)]ITimeValue otherTimeValue);
		/// <summary>Intersect(
		/// </summary>
		void Intersect([In, MarshalAs(UnmanagedType.Interface)]ITimeValue otherTimeValue);
	}
}
