/*
 * Declares the COM interface GPMDomain, which joins IGPMDomain and IGPValue; its CoClass attribute
 * lets new GPMDomain() create a GPMDomainClass.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// Shares its Guid with GPMDomainClass, which is how the runtime maps this interface to that
    /// COM class.
    /// </summary>
    [Guid("84259B9E-73C9-462A-BEB1-3BB3051E593A")]
    [ComImport]
    [CoClass(typeof(GPMDomainClass))]
    public interface GPMDomain : IGPMDomain, IGPValue
    {
    }
}
