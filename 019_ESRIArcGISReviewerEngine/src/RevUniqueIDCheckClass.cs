/*
 * Wraps a creatable COM check object that exposes IRevCheckConfigUpdater. Its single extern method
 * takes an old configuration as a property set plus a config object to update, and the runtime
 * forwards the call to the native component registered under the Guid.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevUniqueIDCheckClass
	/// </summary>
	[ComImport]
	[Guid("1EF5E608-1B94-4DCF-80B0-5DD6EB855F04")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevUniqueIDCheckClass : RevUniqueIDCheck, IRevCheckConfigUpdater 
	{
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Update_9_2_ToCurrent([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipOldConfig, [In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
	}
}
