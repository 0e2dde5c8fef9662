/*
 * Exposes a creatable COM component as a managed class with two extern methods, which the runtime
 * forwards to the native object registered under the Guid attribute. Constructing the class
 * creates that native object. Because no class interface is generated, callers go through the
 * implemented interfaces.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevTableWriterClass
	/// </summary>
	[ComImport]
	[Guid("F9FA581E-A692-41BC-A9EA-9B1D0A91A394")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevTableWriterClass : RevTableWriter, IRevTableWriter2 
	{
		
		
		/// <summary>
		/// Returns a processing-error collection, and the number of items written comes back
		/// separately through the numberWritten out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IPLTSProcessingErrorCollection WriteErrorsToErrorTable([In, MarshalAs(UnmanagedType.Interface)] IRevResultEnum ipRevErrors, [In, MarshalAs(UnmanagedType.Interface)] IRevSession ipRevSession, [In, MarshalAs(UnmanagedType.Interface)] ICancelProcessDialog ipCancelProcessDialog, out int numberWritten);
		
		/// <summary>
		/// Has the same shape as WriteErrorsToErrorTable plus a results-context enum and two bool
		/// switches. The written count comes back through lngNumberWritten, not through the return
		/// value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IPLTSProcessingErrorCollection WriteResults([In, MarshalAs(UnmanagedType.Interface)] IRevResultEnum ipRevResults, [In, MarshalAs(UnmanagedType.Interface)] IRevSession ipRevSession, [In] reviewerResultsContext eRevResultsContext, [In] bool vblnUseSessionProps, [In] bool vblnCheckDuplicates, [In, MarshalAs(UnmanagedType.Interface)] ICancelProcessDialog ipCancelProcessDialog, out int lngNumberWritten);
	}
}
