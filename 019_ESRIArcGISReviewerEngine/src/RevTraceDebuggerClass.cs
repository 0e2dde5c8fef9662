/*
 * Wraps a creatable COM debug-trace object whose extern members the runtime forwards to the native
 * component registered under the Guid. Strings cross as BSTRs. Switching on and off, indenting and
 * line numbering are separate calls, and GetDebugStatus and GetLineNumberStatus read two of those
 * states back, so the settings persist in the native object between calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevTraceDebuggerClass
	/// </summary>
	[ComImport]
	[Guid("1DC6CBC0-1C35-4CFA-B46E-CAEE30696316")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevTraceDebuggerClass : RevTraceDebugger, IRevTraceDebugger 
	{
		
		/// <summary>
		/// The path is marshaled as a BSTR, the length-prefixed string type COM uses.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetDebugFile([In, MarshalAs(UnmanagedType.BStr)] string bstrDebugFile);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ClearDebugFile();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteDebugFile();
		
		/// <summary>
		/// PrintDebug also takes its string as a BSTR, and it uses the same parameter name as
		/// SetDebugFile.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PrintDebug([In, MarshalAs(UnmanagedType.BStr)] string bstrDebugFile);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void TurnOn();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void TurnOff();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddIndent();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveIndent();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetIndentSize([In] int lngIndentSize);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void TurnOnLineNumbers();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void TurnOffLineNumbers();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetDebugStatus();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetLineNumberStatus();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void UseXML();
	}
}
