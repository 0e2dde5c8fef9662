#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.AxSoldeTro
{

	using System.Runtime.InteropServices;

	/// <summary>
	/// ComVisible(false) comes from System.Runtime.InteropServices, imported above, and hides this
	/// public class from COM clients. This class holds a left-button press on a graph object: the
	/// object, the modifier keys, the point and a handled flag. The next four click classes repeat
	/// this five-field shape.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_leftMouseDownOnObjectEvent
	{
		
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey			keys ;
		/// <summary>
		/// x and y are plain ints, and no unit or origin is fixed here. Both constructor arguments
		/// are ints, so swapping them at a call site still compiles.
		/// </summary>
		public int											x ;
		public int											y ;
		/// <summary>
		/// handled starts as whatever the caller passes, and nothing in this class sets or reads it
		/// after construction.
		/// </summary>
		public bool											handled ;

		/// <summary>
		/// The parameter order is graphObject, keys, x, y, handled. The left-up, right-down,
		/// right-up and double-click classes use the same order, so one call shape builds any of
		/// them.
		/// </summary>
		public ITSVisualizationEvents_leftMouseDownOnObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey keys, int x, int y, bool handled)
		{
			this.graphObject	= graphObject	;
			this.keys			= keys			;
			this.x				= x				;
			this.y				= y				;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// This class has the same fields and constructor as the left-button press class; only the type
	/// name tells the two events apart.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_leftMouseUpOnObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey			keys ;
		public int											x ;
		public int											y ;
		public bool											handled ;

		public ITSVisualizationEvents_leftMouseUpOnObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey keys, int x, int y, bool handled)
		{
			this.graphObject	= graphObject	;
			this.keys			= keys			;
			this.x				= x				;
			this.y				= y				;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// This is the right-button counterpart of the left-button press class, with an identical field
	/// set and constructor order.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_rightMouseDownOnObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey			keys ;
		public int											x ;
		public int											y ;
		public bool											handled ;

		public ITSVisualizationEvents_rightMouseDownOnObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey keys, int x, int y, bool handled)
		{
			this.graphObject	= graphObject	;
			this.keys			= keys			;
			this.x				= x				;
			this.y				= y				;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// The right-button release holder has the same five fields, again with no record of which
	/// button beyond the class itself.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_rightMouseUpOnObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey			keys ;
		public int											x ;
		public int											y ;
		public bool											handled ;

		public ITSVisualizationEvents_rightMouseUpOnObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey keys, int x, int y, bool handled)
		{
			this.graphObject	= graphObject	;
			this.keys			= keys			;
			this.x				= x				;
			this.y				= y				;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// The double-click holder has no buttons field, unlike mouseMoveOnObject, so the button
	/// involved is not recorded.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_doubleClickOnObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey			keys ;
		public int											x ;
		public int											y ;
		public bool											handled ;

		public ITSVisualizationEvents_doubleClickOnObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey keys, int x, int y, bool handled)
		{
			this.graphObject	= graphObject	;
			this.keys			= keys			;
			this.x				= x				;
			this.y				= y				;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// This is the only object-level mouse class with a buttons field. That field sits between
	/// graphObject and keys in both the field list and the constructor, so the five-argument calls
	/// used for the click classes do not fit its six-parameter constructor.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_mouseMoveOnObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEMouseButton	buttons ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey			keys ;
		public int											x ;
		public int											y ;
		public bool											handled ;

		public ITSVisualizationEvents_mouseMoveOnObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, ESRI.ArcGIS.JTX.SoldeTro.ITSEMouseButton buttons, ESRI.ArcGIS.JTX.SoldeTro.ITSEModKey keys, int x, int y, bool handled)
		{
			this.graphObject	= graphObject	;
			this.buttons		= buttons		;
			this.keys			= keys			;
			this.x				= x				;
			this.y				= y				;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// layoutPropertyChange carries only the graph and handled, the same pair postLayout holds.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_layoutPropertyChangeEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph ;
		public bool											handled ;

		public ITSVisualizationEvents_layoutPropertyChangeEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph, bool handled)
		{
			this.graph  = graph  ;
			this.handled = handled ;
		}
	}

	/// <summary>
	/// preLayout is the only layout class that holds an ITSLayoutStyle; its constructor order is
	/// graph, layoutStyle, handled.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preLayoutEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph			graph ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle		layoutStyle ;
		public bool											handled ;

		public ITSVisualizationEvents_preLayoutEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph, ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle layoutStyle, bool handled)
		{
			this.graph			= graph			;
			this.layoutStyle	= layoutStyle	;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postLayoutEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph ;
		public bool											handled ;

		public ITSVisualizationEvents_postLayoutEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph, bool handled)
		{
			this.graph  = graph  ;
			this.handled = handled ;
		}
	}

	/// <summary>
	/// preSelect and postSelect have the same six fields in the same order, so values read from one
	/// can be passed straight to the other's constructor. Separate lists hold nodes, edges, labels
	/// and connectors, and any of them may be null because nothing here checks.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preSelectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			connectorList ;
		/// <summary>
		/// selectionType is stored after the four lists and before handled, matching its place in
		/// the constructor.
		/// </summary>
		public ESRI.ArcGIS.JTX.SoldeTro.ITSESelectionType	selectionType ;
		public bool											handled ;

		public ITSVisualizationEvents_preSelectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList connectorList, ESRI.ArcGIS.JTX.SoldeTro.ITSESelectionType selectionType, bool handled)
		{
			this.nodeList		= nodeList		;
			this.edgeList		= edgeList		;
			this.labelList		= labelList		;
			this.connectorList	= connectorList	;
			this.selectionType	= selectionType	;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postSelectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			connectorList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSESelectionType	selectionType ;
		public bool											handled ;

		public ITSVisualizationEvents_postSelectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList connectorList, ESRI.ArcGIS.JTX.SoldeTro.ITSESelectionType selectionType, bool handled)
		{
			this.nodeList		= nodeList		;
			this.edgeList		= edgeList		;
			this.labelList		= labelList		;
			this.connectorList	= connectorList	;
			this.selectionType	= selectionType	;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// The pre holder for scrolling and zooming carries the page centre and zoom level. The post
	/// holder below carries only handled, so it cannot report the final centre or zoom by itself.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preScrollZoomEvent
	{
		/// <summary>
		/// pageCenterX, pageCenterY and zoomLevel are doubles stored as passed; a zoom of 0 or a
		/// negative value is not rejected here.
		/// </summary>
		public double pageCenterX ;
		public double pageCenterY ;
		public double zoomLevel ;
		public bool   handled ;

		public ITSVisualizationEvents_preScrollZoomEvent(double pageCenterX, double pageCenterY, double zoomLevel, bool handled)
		{
			this.pageCenterX	= pageCenterX	;
			this.pageCenterY	= pageCenterY	;
			this.zoomLevel		= zoomLevel		;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postScrollZoomEvent
	{
		public bool handled ;

		public ITSVisualizationEvents_postScrollZoomEvent(bool handled)
		{
			this.handled = handled ;
		}
	}

	/// <summary>
	/// canceled and handled are independent bools, and the constructor takes canceled before
	/// handled. Because both are bool, swapping them at a call site still compiles.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_postDrawMarqueeEvent
	{

		public ESRI.ArcGIS.JTX.SoldeTro.ITSRect marqueeRect ;
		public bool canceled ;
		public bool handled ;

		public ITSVisualizationEvents_postDrawMarqueeEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSRect marqueeRect, bool canceled, bool handled)
		{
			this.marqueeRect	= marqueeRect	;
			this.canceled		= canceled		;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// This holder has only handled; splitting the class and constructor names across lines changes
	/// nothing.
	/// </summary>
	[ComVisible(false)]
	public class
		ITSVisualizationEvents_switchToStandardToolEvent
	{
		public bool handled ;

		public
			ITSVisualizationEvents_switchToStandardToolEvent(bool handled)
		{
			this.handled = handled ;
		}
	}

	/// <summary>
	/// This is one of the holders with no handled field; it records only which dialog type closed.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_dialogCloseEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEDialogType		dialogType ;

		public ITSVisualizationEvents_dialogCloseEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEDialogType dialogType)
		{
			this.dialogType		= dialogType	;
		}
	}

	/// <summary>
	/// This holder keeps the object after an add, together with handled.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_postAddObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public bool											handled ;

		public ITSVisualizationEvents_postAddObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, bool  handled)
		{
			this.graphObject	= graphObject	;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// preAddEdge takes a source node typed as ITSENode rather than the ITSGraphObject used by the
	/// add and delete holders.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preAddEdgeEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSENode			sourceNode ;
		public bool											handled ;

		public ITSVisualizationEvents_preAddEdgeEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSENode sourceNode, bool handled)
		{
			this.sourceNode		= sourceNode	;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// preDeleteObject names one object, but postDeleteObjects below carries only handled, so the
	/// post holder does not itself say what was removed.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preDeleteObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public bool											handled ;

		public ITSVisualizationEvents_preDeleteObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, bool handled)
		{
			this.graphObject	= graphObject	;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postDeleteObjectsEvent
	{
		public bool  handled ;

		public ITSVisualizationEvents_postDeleteObjectsEvent(bool handled)
		{
			this.handled = handled  ;
		}
	}

	/// <summary>
	/// The paste holder stores the object pasted onto plus node, edge and label lists. Unlike the
	/// selection holders, it has no connector list.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_postPasteEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		pastedToObject ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public bool											handled ;

		public ITSVisualizationEvents_postPasteEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject pastedToObject, ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, bool handled)
		{
			this.pastedToObject	= pastedToObject	;
			this.nodeList		= nodeList			;
			this.edgeList		= edgeList			;
			this.labelList		= labelList			;
			this.handled		= handled			;
		}
	}

	/// <summary>
	/// preTransfer carries only node and label lists. postTransfer adds edges, the dx and dy
	/// offsets and a target object, so the edge list and offsets are available only on the post
	/// holder.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preTransferObjectsEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public bool											handled ;

		public ITSVisualizationEvents_preTransferObjectsEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, bool handled)
		{
			this.nodeList		= nodeList		;
			this.labelList		= labelList		;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postTransferObjectsEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		/// <summary>
		/// dx and dy are ints stored unchanged. For example, dx 10 and dy -5 stay 10 and -5, and no
		/// bounds are applied.
		/// </summary>
		public int											dx ;
		public int											dy ;
		/// <summary>
		/// targetObject comes sixth in the constructor, after dx and dy and before handled.
		/// </summary>
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		targetObject ;
		public bool											handled ;

		public ITSVisualizationEvents_postTransferObjectsEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, int dx, int dy, ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject targetObject, bool handled)
		{
			this.nodeList		= nodeList		;
			this.edgeList		= edgeList		;
			this.labelList		= labelList		;
			this.dx				= dx			;
			this.dy				= dy			;
			this.targetObject	= targetObject	;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// preMoveObjects and postMoveObjects share their fields and constructor order exactly: node,
	/// edge and label lists, then dx, dy and handled. One holder's values can therefore rebuild the
	/// other.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preMoveObjectsEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public int											dx ;
		public int											dy ;
		public bool											handled ;

		public ITSVisualizationEvents_preMoveObjectsEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, int dx, int dy, bool handled)
		{
			this.nodeList		= nodeList		;
			this.edgeList		= edgeList		;
			this.labelList		= labelList		;
			this.dx				= dx			;
			this.dy				= dy			;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postMoveObjectsEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public int											dx ;
		public int											dy ;
		public bool											handled ;

		public ITSVisualizationEvents_postMoveObjectsEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, int dx, int dy, bool handled)
		{
			this.nodeList		= nodeList		;
			this.edgeList		= edgeList		;
			this.labelList		= labelList		;
			this.dx				= dx			;
			this.dy				= dy			;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// Both the pre and post resize holders keep only the object and handled, with no size or
	/// bounds values.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preResizeObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public bool											handled ;

		public ITSVisualizationEvents_preResizeObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, bool handled)
		{
			this.graphObject	= graphObject	;
			this.handled		= handled		;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postResizeObjectEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public bool											handled ;

		public ITSVisualizationEvents_postResizeObjectEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, bool handled)
		{
			this.graphObject	= graphObject	;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// preReconnectEdge holds the edge as ITSEEdge along with a reconnectingTarget flag.
	/// postReconnectEdge below declares its edge as ITSEdge, so the two edge fields are declared
	/// with different types.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preReconnectEdgeEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEEdge			 edge ;
		public bool											reconnectingTarget ;
		public bool											handled ;

		public ITSVisualizationEvents_preReconnectEdgeEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEEdge edge, bool reconnectingTarget, bool handled)
		{
			this.edge				= edge				;
			this.reconnectingTarget	= reconnectingTarget;
			this.handled			= handled			;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_postReconnectEdgeEvent
	{
		/// <summary>
		/// newNode and newConnector are stored as given, and either may be null. The constructor
		/// order is edge, newNode, newConnector, reconnectingTarget, handled.
		/// </summary>
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEdge			 edge ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSNode			 newNode ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSConnector		 newConnector ;
		public bool											reconnectingTarget ;
		public bool											handled ;

		public ITSVisualizationEvents_postReconnectEdgeEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEdge edge, ESRI.ArcGIS.JTX.SoldeTro.ITSNode newNode, ESRI.ArcGIS.JTX.SoldeTro.ITSConnector newConnector, bool reconnectingTarget, bool handled)
		{
			this.edge				= edge				;
			this.newNode			= newNode			;
			this.newConnector		= newConnector		;
			this.reconnectingTarget	= reconnectingTarget;
			this.handled			= handled			;
		}
	}

	/// <summary>
	/// The drop holder keeps node, edge and label lists with handled. It has no offsets or target,
	/// unlike postTransferObjects.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_postDropObjectsEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			nodeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			edgeList ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSDList			labelList ;
		public bool											handled ;

		public ITSVisualizationEvents_postDropObjectsEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList, bool handled)
		{
			this.nodeList		= nodeList		;
			this.edgeList		= edgeList		;
			this.labelList		= labelList		;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// This holder carries only the graph and has no handled field.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_graphBoundsChangeEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph			graph ;

		public ITSVisualizationEvents_graphBoundsChangeEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph)
		{
			this.graph = graph  ;
		}
	}

	/// <summary>
	/// readData pairs a view with a data object and handled. writeData below pairs a view with a
	/// data manager and has no handled flag.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_readDataEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEObjectView		view ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEData			dataObject ;
		public bool											handled ;

		public ITSVisualizationEvents_readDataEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEObjectView view, ESRI.ArcGIS.JTX.SoldeTro.ITSEData dataObject, bool handled)
		{
			this.view		= view		;
			this.dataObject	= dataObject;
			this.handled	= handled	;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_writeDataEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEObjectView		view ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEDataManager	dataManager ;

		public ITSVisualizationEvents_writeDataEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSEObjectView view, ESRI.ArcGIS.JTX.SoldeTro.ITSEDataManager dataManager)
		{
			this.view			= view			;
			this.dataManager	= dataManager	;
		}
	}

	/// <summary>
	/// newText is kept as passed, so an empty or null string is stored unchanged, with no trimming.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_postInPlaceEditEvent
	{
		public ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject		graphObject ;
		public string										newText ;
		public bool											handled ;

		public ITSVisualizationEvents_postInPlaceEditEvent(ESRI.ArcGIS.JTX.SoldeTro.ITSGraphObject graphObject, string newText, bool handled)
		{
			this.graphObject	= graphObject	;
			this.newText		= newText		;
			this.handled		= handled		;
		}
	}

	/// <summary>
	/// This holder has only handled and records no detail of what changed.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_preferenceChangeEvent
	{
		public bool handled ;

		public ITSVisualizationEvents_preferenceChangeEvent(bool handled)
		{
			this.handled = handled  ;
		}
	}

	/// <summary>
	/// The three schema-validation holders lack ComVisible(false), so they take whatever COM
	/// visibility the assembly sets. Each stores a line number, a column number and a message.
	/// </summary>
	public class ITSVisualizationEvents_schemaValidationErrorEvent
	{
		/// <summary>
		/// lineNumber and columnNumber are ints stored as given; nothing here fixes whether
		/// counting starts at 0 or 1.
		/// </summary>
		public int		lineNumber ;
		public int		columnNumber ;
		public string	message ;

		public ITSVisualizationEvents_schemaValidationErrorEvent(int lineNumber, int columnNumber, string message)
		{
			this.lineNumber		= lineNumber	;
			this.columnNumber	= columnNumber	;
			this.message		= message	;
		}
	}

	/// <summary>
	/// This holder has the same fields and constructor order as the error holder; only the type
	/// name marks the fatal case.
	/// </summary>
	public class ITSVisualizationEvents_schemaValidationFatalErrorEvent
	{
		public int		lineNumber ;
		public int		columnNumber ;
		public string	message ;

		public ITSVisualizationEvents_schemaValidationFatalErrorEvent(int lineNumber, int columnNumber, string message)
		{
			this.lineNumber		= lineNumber	;
			this.columnNumber	= columnNumber	;
			this.message		= message	;
		}
	}

	/// <summary>
	/// The warning holder has the same three-field shape and constructor order as the two
	/// validation holders above.
	/// </summary>
	public class ITSVisualizationEvents_schemaValidationWarningEvent
	{
		public int		lineNumber ;
		public int		columnNumber ;
		public string	message ;

		public ITSVisualizationEvents_schemaValidationWarningEvent(int lineNumber, int columnNumber, string message)
		{
			this.lineNumber		= lineNumber	;
			this.columnNumber	= columnNumber	;
			this.message		= message	;
		}
	}

	/// <summary>
	/// OLEDragDrop's constructor order is data, effect, x, y, handled. The drag-enter and drag-over
	/// holders put effect last, after keyState, x and y, so each call site must follow its own
	/// class's order.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_OLEDragDropEvent
	{
		/// <summary>
		/// data is typed object, so any payload, including null, is accepted, and a reader has to
		/// cast it.
		/// </summary>
		public object										data ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEDragDropEffect	effect ;
		public int											x ;
		public int											y ;
		public bool											handled ;

		public ITSVisualizationEvents_OLEDragDropEvent(object data, ESRI.ArcGIS.JTX.SoldeTro.ITSEDragDropEffect effect, int x, int y, bool handled)
		{
			this.data		= data		;
			this.effect		= effect	;
			this.x			= x			;
			this.y			= y			;
			this.handled	= handled	;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_OLEDragEnterEvent
	{
		public object										data ;
		/// <summary>
		/// keyState is a raw int rather than an enum type. Drag-enter and drag-over have no handled
		/// field.
		/// </summary>
		public int											keyState ;
		public int											x ;
		public int											y ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEDragDropEffect effect ;

		public ITSVisualizationEvents_OLEDragEnterEvent(object data, int keyState, int x, int y, ESRI.ArcGIS.JTX.SoldeTro.ITSEDragDropEffect effect)
		{
			this.data		= data		;
			this.keyState	= keyState	;
			this.x			= x			;
			this.y			= y			;
			this.effect		= effect	;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_OLEDragOverEvent
	{
		public object										data ;
		public int											keyState ;
		public int											x ;
		public int											y ;
		public ESRI.ArcGIS.JTX.SoldeTro.ITSEDragDropEffect effect ;

		public ITSVisualizationEvents_OLEDragOverEvent(object data, int keyState, int x, int y, ESRI.ArcGIS.JTX.SoldeTro.ITSEDragDropEffect effect)
		{
			this.data		= data		;
			this.keyState	= keyState	;
			this.x			= x			;
			this.y			= y			;
			this.effect		= effect	;
		}
	}

	/// <summary>
	/// The key holders use short for keyCode, shift and keyAscii, so an int value must be narrowed
	/// by the caller before construction.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_KeyDownEvent
	{
		public short keyCode ;
		public short shift ;

		public ITSVisualizationEvents_KeyDownEvent(short keyCode, short shift)
		{
			this.keyCode		= keyCode	;
			this.shift			= shift		;
		}
	}

	/// <summary>
	/// KeyPress stores only keyAscii, with no shift value, unlike KeyDown and KeyUp.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_KeyPressEvent
	{
		public short keyAscii ;

		public ITSVisualizationEvents_KeyPressEvent(short keyAscii)
		{
			this.keyAscii		= keyAscii	;
		}
	}

	[ComVisible(false)]
	public class ITSVisualizationEvents_KeyUpEvent
	{
		public short keyCode ;
		public short shift ;

		public ITSVisualizationEvents_KeyUpEvent(short keyCode, short shift)
		{
			this.keyCode		= keyCode	;
			this.shift			= shift		;
		}
	}

	/// <summary>
	/// MouseDown, MouseMove and MouseUp share this exact shape. Each stores button and shift as
	/// short and the point as int, with the constructor order button, shift, x, y.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_MouseDownEvent
	{
		/// <summary>
		/// button is declared as a plain short here, not as the ITSEMouseButton type that
		/// mouseMoveOnObject uses.
		/// </summary>
		public short button ;
		public short shift ;
		public int x ;
		public int y ;

		public ITSVisualizationEvents_MouseDownEvent(short button, short shift, int x, int y)
		{
			this.button			= button	;
			this.shift			= shift		;
			this.x				= x			;
			this.y				= y			;
		}
	}

	/// <summary>
	/// MouseMove has the same four fields and constructor order as MouseDown.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_MouseMoveEvent
	{
		public short button ;
		public short shift ;
		public int x ;
		public int y ;

		public ITSVisualizationEvents_MouseMoveEvent(short button, short shift, int x, int y)
		{
			this.button			= button	;
			this.shift			= shift		;
			this.x				= x			;
			this.y				= y			;
		}
	}

	/// <summary>
	/// MouseUp has the same four fields and constructor order as MouseDown.
	/// </summary>
	[ComVisible(false)]
	public class ITSVisualizationEvents_MouseUpEvent
	{
		public short button ;
		public short shift ;
		public int x ;
		public int y ;

		public ITSVisualizationEvents_MouseUpEvent(short button, short shift, int x, int y)
		{
			this.button			= button	;
			this.shift			= shift		;
			this.x				= x			;
			this.y				= y			;
		}
	}

}
