/*
 * Declares the same members as AGOCatalogPathParserClass under another Guid, so swapping one for
 * the other changes only which COM object is activated. Name strings pass through CanParse and
 * Parse, and data elements come from the two Get methods. No state is held on the managed side.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	[ComImport()]
	[ClassInterfaceAttribute(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("57169266-9686-4C3A-800B-6A094B4A856F")]
	public class AGSCatalogPathParserClass : AGSCatalogPathParser, ESRI.ArcGIS.esriSystem.IParseNameString, ESRI.ArcGIS.Geodatabase.IWorkspaceDataElements
	{
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    public virtual extern bool CanParse([In, MarshalAs(UnmanagedType.BStr)] string NameString);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
	    public virtual extern ESRI.ArcGIS.esriSystem.IName Parse([In, MarshalAs(UnmanagedType.BStr)] string NameString);
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement GetWorkspaceDataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions browseOptions);
	    /// <summary>
	    /// datasetSpec is marshalled as a bare IUnknown, so any object can be passed. A managed
	    /// object reaches the callee through a COM-callable wrapper.
	    /// </summary>
	    [MethodImpl(MethodImplOptions.InternalCall)]
	    [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement GetDatasetDataElement([In, MarshalAs(UnmanagedType.IUnknown)] object datasetSpec, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions browseOptions);
	}
}
