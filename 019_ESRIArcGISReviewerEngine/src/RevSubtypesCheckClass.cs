/*
 * Wraps a creatable COM subtype check that is exposed only through IRevCheckConfigUpdater. That
 * interface has a single method, which moves settings from an older configuration into a current
 * one.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// RevSubtypesCheckClass is the creatable COM class that implements IRevCheckConfigUpdater.
	/// </summary>
	[Guid("D04EABEE-2AA4-4D27-82C9-51F8BE2555FD")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport()]
	public class RevSubtypesCheckClass : RevSubtypesCheck, IRevCheckConfigUpdater
	{
		
		/// <summary>
		/// Reads the older settings from the IPropertySet and writes into the IRevCheckConfig
		/// passed in. Nothing is returned, so the result is visible only through ipConfigToUpdate.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Update_9_2_ToCurrent([In] ESRI.ArcGIS.esriSystem.IPropertySet ipOldConfig, [In] IRevCheckConfig ipConfigToUpdate);
	}
}
