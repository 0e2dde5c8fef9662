/*
 * Declares a COM interface of boolean tests that compare a time value with another ITimeValue.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("7cffa76a-6552-4516-8599-98225065249e"), TypeLibType(TypeLibTypeFlags.FOleAutomation), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), ComImport]
    public interface ITimeRelationalOperator
    {
        /// <summary>
        /// This Equals takes an ITimeValue, so it overloads object.Equals rather than overriding
        /// it. A call with an object-typed argument binds to the inherited method instead.
        /// </summary>
        bool Equals([In, MarshalAs(UnmanagedType.Interface)] ITimeValue otherTimeValue);
        bool Disjoint([In, MarshalAs(UnmanagedType.Interface)] ITimeValue otherTimeValue);
        bool Touches([In, MarshalAs(UnmanagedType.Interface)] ITimeValue otherTimeValue);
        bool Within([In, MarshalAs(UnmanagedType.Interface)] ITimeValue otherTimeValue);
        bool Contains([In, MarshalAs(UnmanagedType.Interface)] ITimeValue otherTimeValue);
    }
}
