/*
 * Declares a COM interface for a time zone rule's daylight and standard transition times. These
 * are written as explicit get_ and set_ methods because each value is a TimeZoneTransitionTime
 * struct.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("2cbfdcb1-c991-4f68-b5b1-919b1b1e6a25"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface ITimeZoneRule
    {
        [return: ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")]
        TimeZoneTransitionTime get_DaylightTimeTransitionTime();
        /// <summary>
        /// The setter passes the struct by reference, marked In for input only.
        /// </summary>
        void set_DaylightTimeTransitionTime([In, ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")] ref TimeZoneTransitionTime DaylightTimeTransitionTime);
        [return: ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")]
        TimeZoneTransitionTime get_StandardTimeTransitionTime();
        void set_StandardTimeTransitionTime([In, ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")] ref TimeZoneTransitionTime StandardTimeTransitionTime);
    }
}
