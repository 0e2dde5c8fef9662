/*
 * Wraps a creatable COM filter that ties a table to a single integer subtype code. SetUpFilter
 * binds the table and code, after which GetWhereClause and GetSubtypeCode report on that binding.
 * Through IRevResourceFilter the filter can be compared with others. Like the session name class,
 * it can be saved to streams, written to XML and cloned, with all state held in the native object.
 */
using System;
using ESRI.ArcGIS.Geodatabase;
    
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// RevSubtypeFilterClass is the creatable COM class that implements IRevSubtypeFilter and IRevResourceFilter,
	/// together with persistence, XML serialization and cloning.
	/// </summary>
	[Guid("D66538FC-31A7-4F53-A278-526166B1FCEB")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevSubtypeFilterClass : RevSubtypeFilter, IRevSubtypeFilter, IRevResourceFilter, ESRI.ArcGIS.esriSystem.IPersist, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone
	{
		
		/// <summary>
		/// GetWhereClause and GetSubtypeCode take no arguments. What they return therefore comes
		/// from state in the native object, set here or restored through Load or Deserialize.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetUpFilter([In] ESRI.ArcGIS.Geodatabase.ITable ipTable, [In] int lSubtypeCode);
		
		/// <summary>
		/// The clause arrives as a BSTR and is converted to a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetWhereClause();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int GetSubtypeCode();

		/// <summary>
		/// Accepts any IRevResourceFilter, not only a subtype filter, and returns the result as a
		/// bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Compare([In] IRevResourceFilter ipOtherResourceFilter);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		/// <summary>
		/// This explicit implementation gives IPersistStream its own slot; the public GetClassID
		/// satisfies IPersist.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void ESRI.ArcGIS.esriSystem.IPersistStream.GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] ESRI.ArcGIS.esriSystem.IStream pstm);
		
		/// <summary>
		/// fClearDirty is a COM BOOL carried as an int; nonzero asks for the dirty state to be
		/// cleared after the write.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// Clone returns a new object, whereas Assign overwrites this one from src.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In] ESRI.ArcGIS.esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In] ESRI.ArcGIS.esriSystem.IClone other);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] ESRI.ArcGIS.esriSystem.IClone other);
    }
}
