namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPValueTable
	/// </summary>
	[ComImport]
	[Guid("270E32AD-B10D-4DE0-8664-688062BA1846")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPValueTable
	{
		/// <summary>
		/// Adds a column typed by the given data type; records passed to AddRecord supply one value
		/// per column, as the SetValue and GetValue column index implies.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AddDataType([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		
		/// <summary>
		/// Removes the column at the given index, shifting the column indexes that follow it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveDataType([In]  int Index);
		
		/// <summary>
		/// Retrieves the IGPValue at the specified row and column.
		/// </summary>
		/// <param name="row">Row index.</param>
		/// <param name="col">Column index.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue GetValue([In]  int row, [In]  int col);
		
		/// <summary>
		/// Assigns an IGPValue to the specified row and column.
		/// </summary>
		/// <param name="row">Row index.</param>
		/// <param name="col">Column index.</param>
		/// <param name="ppValue">[in] The new value.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetValue([In]  int row, [In]  int col, [In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPValue ppValue);
		
		/// <summary>
		/// Adds a record to the table.
		/// </summary>
		/// <param name="pValues">[in] An array of IGPValues defining the new record.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AddRecord([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.esriSystem.IArray pValues);

		/// <summary>
		/// Inserts a record at the given index, taking an array of IGPValues in column order like
		/// AddRecord.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void InsertRecord([In]  int Index, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pValues); 
		
		/// <summary>
		/// Replaces the whole record at the given index with the values in the array, in column
		/// order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void ReplaceRecord([In]  int Index, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pValues); 
		
		/// <summary>
		/// Removes the record at the given index, shifting the row indexes of later records.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveRecord([In]  int Index);
		
		/// <summary>
		/// Returns the record at the given index as an array of IGPValues, one per column.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IArray GetRecord([In]  int Index);
		
		/// <summary>
		/// Removes by value reference rather than by index, unlike RemoveRecord and RemoveDataType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveValue([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		int RecordCount { get; }
	}
}
