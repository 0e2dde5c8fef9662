/*
 * Declares a COM interface that shifts the implementing object's time by a duration or by counts
 * of calendar and clock units. Each call maps to a native vtable slot in declaration order.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("7cbbb8ea-7708-464a-a6c8-96db06521b3a"), TypeLibType(TypeLibTypeFlags.FOleAutomation), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ITimeOffsetOperator
    {
        void AddDuration([In, MarshalAs(UnmanagedType.Interface)] ITimeDuration TimeDuration);
        void SubtractDuration([In, MarshalAs(UnmanagedType.Interface)] ITimeDuration TimeDuration);
        /// <summary>
        /// Unlike the fixed-length units, years and months return a bool. They also take flags for
        /// how month ends and dates that do not exist are handled.
        /// </summary>
        bool AddYears([In] double Value, [In] bool preserveEndOfMonth, [In] bool goForwardOnInvalidDate);
        bool AddMonths([In] double Value, [In] bool preserveEndOfMonth, [In] bool goForwardOnInvalidDate);
        void AddWeeks([In] double Value);
        void AddDays([In] double Value);
        void AddHours([In] double Value);
        void AddMinutes([In] double Value);
        void AddSeconds([In] double Value);
        void AddMilliseconds([In] double Value);
        /// <summary>
        /// Only nanoseconds take a 64-bit integer instead of a double.
        /// </summary>
        void AddNanoseconds([In] long Value);
    }
}
