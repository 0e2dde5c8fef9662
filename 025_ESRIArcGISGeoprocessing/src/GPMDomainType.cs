/*
 * Declares the COM interface GPMDomainType, combining IGPDataType, IGPMDomainType and IClone, with
 * CoClass binding creation to GPMDomainTypeClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("F8319703-04D0-4FA7-809D-62367E7AA8DE")]
    [CoClass(typeof(GPMDomainTypeClass))]
    public interface GPMDomainType : IGPDataType, IGPMDomainType, IClone
    {
    }
}
