/*
 * Declares the COM interface GPMapDomain over IClone, IXMLSerialize, IPersistStream, IGPDomain,
 * IGPMapDomain and IGxFilterInfo, created as GPMapDomainClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    [Guid("1D023050-2555-48FF-8149-58E96F661A58")]
    [CoClass(typeof(GPMapDomainClass))]
    [ComImport]
    public interface GPMapDomain : IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPMapDomain, IGxFilterInfo
    {
    }
}
