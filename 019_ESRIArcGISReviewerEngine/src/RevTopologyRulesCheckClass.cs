/*
 * Wraps a creatable COM check object whose calls go, through IRevCheck, to the native component
 * registered under the Guid. SetupConfig and ValidateConfig take the same IRevCheckConfig type.
 * Run receives the cancel dialog, the environment properties, and the error and result collections
 * it works with.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevTopologyRulesCheckClass
	/// </summary>
	[ComImport]
	[Guid("42856163-127F-4B84-91EB-F6D6E974C376")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevTopologyRulesCheckClass : RevTopologyRulesCheck, IRevCheck 
	{
		public virtual extern IRevResourceCollection ResourceCollection { get; }
		/// <summary>
		/// Returns an int, while the processing-error collection and the result enumeration come in
		/// as arguments instead of being returned.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int Run([In, MarshalAs(UnmanagedType.Interface)] ICancelProcessDialog ipCancelProcessDialog, [In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipEnvironProps, [In, MarshalAs(UnmanagedType.Interface)] IPLTSProcessingErrorCollection ProcErrors, [In, MarshalAs(UnmanagedType.Interface)] IRevResultEnum ipResultEnum);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetupConfig([In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig iprevCheckConfig);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IPLTSProcessingErrorCollection ValidateConfig([In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig iprevCheckConfig);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsResourceCollectionCompatible([In, MarshalAs(UnmanagedType.Interface)] IRevResourceCollection ipResourceCollection);
	}
}
