/*
 * A COM class made usable from managed code: calling new activates the object with the Guid below,
 * and the runtime forwards each extern call to it, since none has a managed body. CanParse and
 * Parse work on a name string, and the two Get methods return data elements shaped by browse
 * options.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("915B1FEA-00CD-4891-861D-07A9E3CAD406")]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	public class AGOCatalogPathParserClass : AGOCatalogPathParser, ESRI.ArcGIS.esriSystem.IParseNameString, ESRI.ArcGIS.Geodatabase.IWorkspaceDataElements
	{
	    /// <summary>
	    /// The name string goes in as a BSTR and flows only to the callee. The shown code sets no
	    /// order between CanParse and Parse.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    public virtual extern bool CanParse([In, MarshalAs(UnmanagedType.BStr)] string NameString);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
	    public virtual extern ESRI.ArcGIS.esriSystem.IName Parse([In, MarshalAs(UnmanagedType.BStr)] string NameString);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement GetWorkspaceDataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions browseOptions);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement GetDatasetDataElement([In, MarshalAs(UnmanagedType.IUnknown)] object datasetSpec, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions browseOptions);
	}
}
