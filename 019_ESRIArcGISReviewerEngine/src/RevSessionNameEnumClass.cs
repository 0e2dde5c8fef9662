/*
 * Wraps a COM enumerator of session names that callers step through with Reset and Next. Unlike
 * the sibling classes, it lacks the FCanCreate flag.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// RevSessionNameEnumClass is the COM class that implements IRevSessionNameEnum.
	/// </summary>
	[Guid("14163C4D-CE00-4921-A9FD-2C2F7B859163")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport()]
	public class RevSessionNameEnumClass : RevSessionNameEnum, IRevSessionNameEnum
	{
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Reset();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern IRevSessionName Next();
	}
}
