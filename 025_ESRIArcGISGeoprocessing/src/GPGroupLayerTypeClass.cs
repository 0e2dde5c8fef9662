/*
 * Wraps the native data-type object for group layers; every extern method is forwarded to the COM
 * instance registered under the Guid. CreateValue turns text into a value object, while
 * ValidateDataType and ValidateValue report compatibility as returned message objects. The same
 * instance also provides browse filter arrays and cloning.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.Geoprocessing
{
	[ComImport, Guid("74E68823-FE6C-4234-9E31-8C51BB144078"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPGroupLayerTypeClass : GPGroupLayerType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPGroupLayerType, IGPCompositeLayerType, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
	{
		#region Methods

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_Name();
		/// <summary>
		/// The interface's Name property is implemented explicitly and bound to the native getter,
		/// so code holding an IGPDataType reads a property while code holding the class calls
		/// get_Name.
		/// </summary>
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_DisplayName();

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.UID get_ControlCLSID();

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName get_FullName();

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_HelpFile();

		public extern virtual int get_HelpContext();

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_MetadataFile();

		/// <summary>
		/// Builds a new value object from its text form.
		/// </summary>
		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In][MarshalAs(UnmanagedType.BStr)] string text);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);

		/// <summary>
		/// The domain is passed with the value so the check can take the allowed range into
		/// account.
		/// </summary>
		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();

		public extern virtual void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

		public extern virtual bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		public extern virtual bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        /// <summary>
        /// These two arrays hold the filters used when browsing for data to open and for a location
        /// to save to.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IArray get_OpenGxObjectFilters();

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IArray get_SaveGxObjectFilters();
		#endregion
	}
}
