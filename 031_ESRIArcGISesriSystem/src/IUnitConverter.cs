/*
 * Declares an IUnknown-based COM interface that converts a double between two esriUnits values. It
 * also renders a unit's name as a string, in a chosen case and as singular or plural.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.InteropServices;
    
    
    [Guid("1F3FBCA9-6611-4567-88E4-E0FA8B6FB26D")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IUnitConverter {

        double ConvertUnits([In()] double dValue, [In()] esriUnits inUnits, [In()] esriUnits outUnits);

        [return: MarshalAs(UnmanagedType.BStr)]
        string EsriUnitsAsString([In()] esriUnits units, [In()] esriCaseAppearance appearance, [In()] bool bPlural);
    }
}
