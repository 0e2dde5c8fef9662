using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS.JTX.SoldeTro;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// Represents a general layout input tailor.
	/// </summary>
	[ComImport, Guid("AAE5A220-D514-4646-AF74-3F144BBF6F2E"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSGeneralLayoutInputTailor : ITSObject
	{
		/// <summary>
		/// Identifies this object.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610743808)]
		int ID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610743808)] get; }

		/// <summary>
		/// A property for accessing the aspect ratio for components.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809344)]
		double componentAspectRatio { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809344)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809344)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of space between columns.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809346)]
		int componentsConstantColumnSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809346)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809346)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of space between rows.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809348)]
		int componentsConstantRowSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809348)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809348)] [param: In] set; }

		/// <summary>
		/// A property for accessing the style for layout of single-node components.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809350)]
		ITSDisconnectedLayoutStyle componentsLayoutStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809350)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809350)] [param: In] set; }

		/// <summary>
		/// A property for accessing the predefined packing style for single-node components.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809352)]
		ITSDisconnectedPackingStyle componentsPackingStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809352)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809352)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of column spacing to achieve a fixed size rectangular layout.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809354)]
		short componentsProportionalColumnSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809354)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809354)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of row spacing to achieve a fixed size rectangular layout.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809356)]
		short componentsProportionalRowSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809356)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809356)] [param: In] set; }

		/// <summary>
		/// A property for accessing the predefined tiling style for single-node components.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809358)]
		ITSDisconnectedTilingStyle componentsTilingStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809358)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809358)] [param: In] set; }

		/// <summary>
		/// A property for accessing the flag to detect and lay out self-contained subsets of the graph individually.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809360)]
		bool detectComponents { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809360)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809360)] [param: In] set; }

		/// <summary>
		/// A property for accessing the flag to detect and lay out disconnected nodes individually.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809362)]
		bool detectDisconnectedNodes { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809362)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809362)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of space between columns.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809364)]
		int disconnectedNodesConstantColumnSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809364)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809364)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of space between rows.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809366)]
		int disconnectedNodesConstantRowSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809366)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809366)] [param: In] set; }

		/// <summary>
		/// A property for accessing the layout style used for the disconnected nodes.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809368)]
		ITSDisconnectedLayoutStyle disconnectedNodesLayoutStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809368)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809368)] [param: In] set; }

		/// <summary>
		/// A property for accessing the packing style used for the disconnected nodes.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809370)]
		ITSDisconnectedPackingStyle disconnectedNodesPackingStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809370)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809370)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of column spacing to achieve a fixed size rectangular layout.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809372)]
		short disconnectedNodesProportionalColumnSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809372)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809372)] [param: In] set; }

		/// <summary>
		/// A property for accessing the amount of row spacing to achieve a fixed size rectangular layout.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809374)]
		short disconnectedNodesProportionalRowSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809374)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809374)] [param: In] set; }

		/// <summary>
		/// A property for accessing the tiling style used for the disconnected nodes.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809376)]
		ITSDisconnectedTilingStyle disconnectedNodesTilingStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809376)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809376)] [param: In] set; }

		/// <summary>
		/// A property for accessing the quality of node and edge label placement.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809378)]
		ITSLabelingQuality labelingQuality { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809378)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809378)] [param: In] set; }

		/// <summary>
		/// A property for accessing the current layout style object for the graph.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809380)]
		ITSLayoutStyle layoutStyle { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809380)] get; }

		/// <summary>
		/// Determines if the specified connector may be moved by the automatic layout operation.
		/// </summary>
		/// <param name="connector"></param>
		/// <returns>Method</returns>
		[DispId(1610809381)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool getConnectorMovable([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);
		/// <summary>
		/// Sets the ability of the automatic layout algorithm to move the specified connector.
		/// </summary>
		/// <param name="connector"></param>
		/// <param name="movable"></param>
		/// <returns>Method</returns>
		[DispId(1610809382)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		bool setConnectorMovable([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector, [In] bool movable);
		/// <summary>
		/// A property for accessing the distance d separating each multiedge from each other.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809383)]
		int multiEdgeSpacing { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809383)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809383)] [param: In] set; }

		/// <summary>
		/// A property for accessing the graph for which this layout input tailor contains parameters.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809385)]
		ITSDGraph graph { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809385)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809385)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

		/// <summary>
		/// A property for accessing the flag to change the final position of the components slightly as defined by the staggerComponentsBy field.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809387)]
		bool staggerComponents { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809387)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809387)] [param: In] set; }

		/// <summary>
		/// A property for accessing value indicating the amount to modify the position of the components.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809389)]
		int staggerComponentsBy { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809389)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809389)] [param: In] set; }

		/// <summary>
		/// A property for accessing the flag to change the final position of the disconnected nodes slightly as defined by the staggerDisconnectedNodesBy field.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809391)]
		bool staggerDisconnectedNodes { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809391)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809391)] [param: In] set; }

		/// <summary>
		/// A property for accessing the value indicating the amount to modify the position of the disconnected nodes.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809393)]
		int staggerDisconnectedNodesBy { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809393)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809393)] [param: In] set; }

		/// <summary>
		/// A property for accessing the flag value to determine whether the disconnected nodes will be tiled by node name.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809395)]
		bool tileDisconnectedNodesByName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809395)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809395)] [param: In] set; }

		/// <summary>
		/// A property for accessing whether to perform the layout routine for an undirected graph.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610809397)]
		bool undirected { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809397)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610809397)] [param: In] set; }

	}
}
