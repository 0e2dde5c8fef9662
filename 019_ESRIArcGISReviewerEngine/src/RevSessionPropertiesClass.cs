/*
 * Wraps a creatable COM object that holds session properties through IRevSessionProperties and
 * adds XML serialization. Serialize writes the native object's state into an IXMLSerializeData,
 * and Deserialize reads it back; no managed fields take part.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// RevSessionPropertiesClass is the creatable COM class that implements IRevSessionProperties
	/// and XML serialization.
	/// </summary>
	[Guid("8DF045E2-38DD-4001-88B7-4046F0E203A7")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevSessionPropertiesClass : RevSessionProperties, IRevSessionProperties, ESRI.ArcGIS.esriSystem.IXMLSerialize
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
	}
}
