/*
 * Wraps a native geoprocessing value that carries text; every extern method is forwarded to the
 * COM object registered under the Guid. The text is read through GetAsText and written through
 * SetAsText. The same instance can be copied through IClone and persisted either as XML or to a
 * binary stream.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.Geoprocessing
{
	[ComImport, Guid("32A265A6-78D2-49A5-A65B-572973A7B6A0"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPINFOExpressionClass : GPINFOExpression, IGPINFOExpression, IGPString, ESRI.ArcGIS.Geodatabase.IGPValue, IGPVariant, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream
	{
		#region Methods

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();

		public extern virtual bool IsEmpty();

		public extern virtual void Empty();

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetAsText();

		/// <summary>
		/// Any problem with the assigned text is reported through the returned message object.
		/// </summary>
		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In][MarshalAs(UnmanagedType.BStr)] string text);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();

		public extern virtual void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

		public extern virtual bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		public extern virtual bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		/// <summary>
		/// Serialize and Deserialize handle the XML form; Save and Load handle the binary stream
		/// form.
		/// </summary>
		public extern virtual void Serialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		public extern virtual void Deserialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		public extern virtual void GetClassID([Out] out Guid pClassID);

		public extern virtual void IsDirty();

		public extern virtual void Load([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL passed as an int, so any nonzero value counts as true.
		/// </summary>
		public extern virtual void Save([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

		public extern virtual void GetSizeMax([Out] out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
		#endregion
	}
}
