/*
 * Wraps the COM-creatable data type that describes and validates the building scene discipline
 * layer values. As with the value class, ComImport and the Guid make construction create the COM
 * object, and every extern InternalCall member forwards to it. The type supplies its name and help
 * information, builds values from text, checks other types and values and reports the results as
 * messages, and lists the browse filters used when opening or saving such data.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Wrapper class for the 'esriGeoprocessing.GPBuildingSceneDisciplineLayerType' ESRI ArcGIS COM Object
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	[Guid("47706877-2896-428A-9677-07326B9C2FAB")]
	[ClassInterface(ClassInterfaceType.None)]
	public class GPBuildingSceneDisciplineLayerTypeClass : GPBuildingSceneDisciplineLayerType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPBuildingSceneDisciplineLayerType, IGPCompositeLayerType, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
	{
		#region Overridable properties and methods 
		/// <summary>
		/// get_Name is the public accessor that class users call directly.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		/// <summary>
		/// The IGPDataType.Name property is implemented explicitly and declared extern, so it is
		/// reachable only through a cast to IGPDataType.
		/// </summary>
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		/// <summary>
		/// Returns the UID of the COM control class associated with this type.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.UID get_ControlCLSID();
		/// <summary>
		/// Returns an IName object that refers to this type.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IName get_FullName();
		/// <summary>
		/// Help information comes back as a help file path from get_HelpFile and a context number
		/// from get_HelpContext.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_HelpFile();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern int get_HelpContext();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MetadataFile();
		/// <summary>
		/// CreateValue builds a new IGPValue from text, so this type produces the values it
		/// describes.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([MarshalAs(UnmanagedType.BStr)] [In] string text);
		/// <summary>
		/// ValidateDataType checks another data type against this one and returns the result as an
		/// IGPMessage.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
		/// <summary>
		/// ValidateValue checks a value against this type and a given IGPDomain, and returns the
		/// result as an IGPMessage.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.Geodatabase.IGPValue Value, [MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
		/// <summary>
		/// Clone, Assign, IsEqual and IsIdentical follow the same IClone rules as in the value
		/// class.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IClone src);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IClone other);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IClone other);
		/// <summary>
		/// get_OpenGxObjectFilters and get_SaveGxObjectFilters come from IGxFilterInfo and return
		/// separate filter arrays for opening and for saving.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IArray get_OpenGxObjectFilters();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IArray get_SaveGxObjectFilters();
		#endregion
	}
}
