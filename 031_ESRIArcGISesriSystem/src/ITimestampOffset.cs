/*
 * Declares a COM interface for a timestamp's offset from UTC, read and set either as hours plus
 * minutes or as total minutes. It also supports projection to another offset and reads the UTC
 * timestamp as a double.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("81dd4902-9973-4eeb-b9cb-f0f4d60d1698"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface ITimestampOffset
    {
        void GetOffsets(out short HoursOffset, out short MinutesOffset);
        short GetOffsetInMinutes();
        void PutOffsets([In] short HoursOffset, [In] short MinutesOffset);
        void PutOffsetInMinutes([In] short offsetInMinutes);
        double GetTimestampInUTC();
        void Project([In] short offsetInMinutes);
        void Project2([In] short HoursOffset, [In] short MinutesOffset);
    }
}
