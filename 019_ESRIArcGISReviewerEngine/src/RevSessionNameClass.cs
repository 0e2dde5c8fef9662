/*
 * Wraps a creatable COM object that names a review session. Initialize fills it from an
 * IRevSession, and Open yields an IRevSession again. The object can be saved to and loaded from a
 * stream, written to XML, and copied or compared through IClone. No managed fields are declared,
 * so every round trip depends entirely on the native object's state.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// RevSessionNameClass is the creatable COM class that implements IRevSessionName,
	/// together with persistence, XML serialization and cloning.
	/// </summary>
	[Guid("3FB71491-4037-45A7-83A5-5D41A2E58171")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevSessionNameClass : RevSessionName, IRevSessionName, ESRI.ArcGIS.esriSystem.IPersist, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone
	{
		public virtual extern string Name { get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Initialize([In] IRevSession ipRevSession);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IRevSession Open();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);
		/// <summary>
		/// This explicit implementation gives IPersistStream its own GetClassID slot; the public
		/// GetClassID above satisfies IPersist.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void ESRI.ArcGIS.esriSystem.IPersistStream.GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] ESRI.ArcGIS.esriSystem.IStream pstm);
		
		/// <summary>
		/// fClearDirty is a COM BOOL passed as an int; a nonzero value asks the object to clear its
		/// dirty state after writing.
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
		/// Clone returns a new IClone, whereas Assign copies from src into this object. IsEqual and
		/// IsIdentical each compare this object against another IClone and return a bool.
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
