/*
 * Shows, in an ArcMap dockable window, the logged history of what lies under a screen point:
 * either the features hit in visible feature layers or the change graphics held by transaction
 * layers. OnCreate hooks the application, keeps the focus map's spatial reference and attaches
 * AfterDraw to the active view. PopulateTreeView then stores the point and, by the combo's choice,
 * fills the tree through PopulateClosestFeatures or PopulateClosestGraphics. Selecting a change
 * node runs FeatureSelected, which fills the grid through PopulateGridFromChange and rebuilds the
 * parallel geometry and symbol lists that AfterDraw paints on each foreground refresh. A
 * right-click menu lets ApplyChanges write a change's before or after state back to the live row
 * inside one edit operation.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.ADF.CATIDs;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Editor;
using ESRI.ArcGIS.JTX.Utilities;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms
{

    /// <summary>
    /// Summary description for History Control.
    /// </summary>

        [Guid("EA219042-90C5-42d4-A94F-AEDD3A33EF3C")]
        [ClassInterface(ClassInterfaceType.None)]
    public partial class HistoryInspectorForm : System.Windows.Forms.UserControl, ESRI.ArcGIS.Framework.IDockableWindowDef, ESRI.ArcGIS.Framework.IDockableWindowImageDef
    {
        private System.Windows.Forms.TreeView treeView1;
        /// <summary>
        /// Symbols kept parallel to m_geomCol: the symbol at index i draws geometry i in AfterDraw,
        /// so both are rebuilt together in FeatureSelected and nulled together in ClearDrawing.
        /// </summary>
        private System.Collections.ArrayList m_drawSymCol;
        /// <summary>
        /// Geometry bag in the map's spatial reference holding what AfterDraw paints; null means
        /// nothing is drawn.
        /// </summary>
        private ESRI.ArcGIS.Geometry.IGeometryCollection m_geomCol;
        /// <summary>
        /// Elements drawn after the geometries in AfterDraw. FeatureSelected recreates it empty
        /// each time, so it is non-null whenever m_geomCol is, which AfterDraw's emptiness check
        /// relies on.
        /// </summary>
        private ESRI.ArcGIS.Carto.IElementCollection m_elementCol;   
        private long m_sortOrder;
        /// <summary>
        /// View that AfterDraw is attached to and that refreshes and geometry flashes target;
        /// OnActiveViewChanged keeps it current.
        /// </summary>
        private IActiveView m_activeView;
        /// <summary>
        /// Captured once in OnCreate from the focus map; SetCorrectSpatRef projects history shapes
        /// into it before drawing.
        /// </summary>
        private ISpatialReference m_spatRefMap;
        /// <summary>
        /// Set through the Database property, which also derives m_configMan and m_transMan from
        /// it.
        /// </summary>
        private IJTXDatabase m_database;
        private IJTXConfiguration m_configMan;
        /// <summary>
        /// Queried by treeView1_BeforeExpand for logged transactions, so Database must be set
        /// before any node is expanded.
        /// </summary>
        private IJTXTransactionManager m_transMan;
        /// <summary>
        /// Inverse of the "before" checkbox; only updates, which carry both shapes, honour it and
        /// the matching m_hideAfter flag.
        /// </summary>
        private bool m_hideBefore = false;
        private bool m_hideAfter = false;
        private IApplication m_app;
        private IMap m_activeMap = null;
        /// <summary>
        /// Node under the last right-click; set in treeView1_MouseDown just before the menu opens
        /// and read by ApplyChanges, independent of the tree's selection.
        /// </summary>
        private TreeNode m_clickedNode = null;
        /// <summary>
        /// Graphics path only: maps a dataset name to its layer node and the dataset name joined
        /// with a GFID to its GFID node, so repeated elements reuse one node. Example: dataset
        /// "Roads" and GFID "12" give the key "Roads12".
        /// </summary>
        private Hashtable m_treeNodes;
        /// <summary>
        /// Maps each change node built from a transaction graphic to that graphic's geometry, so
        /// FeatureSelected can flash the element that produced the node.
        /// </summary>
        private Hashtable m_nodeGeometries;
        /// <summary>
        /// The delegate instance is kept so that Dispose can detach the very same handler from the
        /// view it was added to.
        /// </summary>
        private IActiveViewEvents_AfterDrawEventHandler m_afterDraw;
        private System.Windows.Forms.Splitter splitter1;
		private System.Windows.Forms.ContextMenu contextMenu1;
		private System.Windows.Forms.MenuItem mnuItemApplyBeforeVals;
		private System.Windows.Forms.MenuItem mnuItemApplyAfterVals;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Label lblTransTypeValue;
        private System.Windows.Forms.Label lblDateValue;
        private System.Windows.Forms.Label lblLoggedByValue;
        private System.Windows.Forms.Label lblJobIDValue;
        private System.Windows.Forms.Label lblClassValue;
        private System.Windows.Forms.Label lblTransType;
        private System.Windows.Forms.Label lblDate;
        private System.Windows.Forms.Label lblLoggedBy;
        private System.Windows.Forms.Label lblJobID;
        private System.Windows.Forms.DataGrid dataGrid1;
        private System.Windows.Forms.Label lblClass;
        private System.Windows.Forms.Panel pnlTransactionInfo;
        private System.Windows.Forms.Button bannerNoLinkProps;
        /// <summary>
        /// Held so the document's ActiveViewChanged subscription made in OnCreate has a lasting
        /// delegate.
        /// </summary>
        private IDocumentEvents_ActiveViewChangedEventHandler m_AVCDocument;
        /// <summary>
        /// Field names hidden from the change grid, compared case-insensitively in
        /// PopulateGridFromChange: archive bookkeeping and derived shape measures.
        /// </summary>
        private List<String> NON_DISPLAY_FIELDS = new List<String>{"GDB_FROM_DATE","GDB_TO_DATE","GDB_ARCHIVE_OID","SHAPE.LEN","SHAPE.AREA"};
        /// <summary>
        /// FeatureLayers searches feature classes under the point; GraphicLayers searches graphics
        /// kept by transaction layers.
        /// </summary>
        private enum LayerSelection
        {
            GraphicLayers,
            FeatureLayers
        }
        /// <summary>
        /// Changed only by the combo box; PopulateTreeView branches on it.
        /// </summary>
        private LayerSelection m_layerSelection = LayerSelection.FeatureLayers;
        #region class properties
        public long SortOrder
        {
            get
            {
                return m_sortOrder;
            }
            set
            {
                m_sortOrder = value;
            }
        }

        /// <summary>
        /// PopulateClosestFeatures and PopulateClosestGraphics return at once while this is null.
        /// </summary>
        public IActiveView ActiveView
        {
            get { return m_activeView; }
        }


        /// <summary>
        /// Setting a null database throws on the next line, since its managers are read straight
        /// away.
        /// </summary>
        public IJTXDatabase Database
        {
            get
            {
                return m_database;
            }
            set
            {
                m_database = value;                
                m_configMan = m_database.ConfigurationManager;
                m_transMan = m_database.TransactionManager;
            }
        }
        /// <summary>
        /// FeatureSelected reads this map's spatial reference for the drawing bag; PopulateTreeView
        /// also assigns it.
        /// </summary>
        public IMap Map
        {
            get
            {
                return m_activeMap;
            }
            set
            {
                m_activeMap = value;
            }
        }

        /// <summary>
        /// Runs from OnCreate and on every document ActiveViewChanged event: attaches AfterDraw to
        /// the document's current view and remembers that view as the drawing target.
        /// </summary>
        private void OnActiveViewChanged()
        {
            IMxDocument doc = (IMxDocument)m_app.Document;
            ((IActiveViewEvents_Event)doc.ActiveView).AfterDraw += m_afterDraw;
            this.m_activeView = doc.ActiveView; //Keep track of the active view for drawing
        }
        #endregion
        #region demo events
        /// <summary>
        /// The flag is read by FeatureSelected, so re-running it on the current selection redraws
        /// with the before shape shown or hidden; a null selection returns early.
        /// </summary>
        private void chkShowBeforeGeometry_CheckedChanged(object sender, System.EventArgs e)
        {
            m_hideBefore = !chkShowBeforeGeometry.Checked;
            FeatureSelected(treeView1.SelectedNode);
        }

        private void chkShowAfterGeometry_CheckedChanged(object sender, System.EventArgs e)
        {
            m_hideAfter = !chkShowAfterGeometry.Checked;
            FeatureSelected(treeView1.SelectedNode);
        }

        /// <summary>
        /// Redraws the current selection so the change boxes from GetChangeArea are added or
        /// dropped.
        /// </summary>
        private void chkHighlight_CheckedChanged(object sender, System.EventArgs e)
        {
            FeatureSelected(treeView1.SelectedNode);
        }
        
        /// <summary>
        /// Both menu items funnel into ApplyChanges; true restores the before state, false the
        /// after state.
        /// </summary>
        private void mnuItemApplyVals_Click(object sender, EventArgs e)
        {            
            ApplyChanges(true);
        }

        private void mnuItemApplyAfterVals_Click(object sender, EventArgs e)
        {
            ApplyChanges(false);
        }
        #endregion
        public void LoadInspector(Hashtable pFeatures, int closestIndex, IApplication pApp)
        {
            treeView1.Nodes.Clear();
        }

        private void HistoryInspectorForm_Load(object sender, System.EventArgs e)
        {

        }


        /// <summary>
        /// Also fires when the populate methods set treeView1.SelectedNode in code, which is how
        /// the newest change gets drawn right after a search.
        /// </summary>
        private void treeView1_AfterSelect(object sender, System.Windows.Forms.TreeViewEventArgs e)
        {
            FeatureSelected(e.Node);
        }

        /// <summary>
        /// Maps the combo text to a search mode; text matching neither label keeps the previous
        /// mode. The search is then re-run at the last stored pixel point, and any failure is
        /// reported with a message box.
        /// </summary>
        private void cboLayerSelection_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cboLayerSelection.SelectedItem.Equals("Feature History"))
            {
                m_layerSelection = LayerSelection.FeatureLayers;
            }
            else if (cboLayerSelection.SelectedItem.Equals("Transaction History"))
            {
                m_layerSelection = LayerSelection.GraphicLayers;
            }
            try
            {
                this.PopulateTreeView(this.m_app, this.m_activeMap, this.m_x, this.m_y);
            }
            catch (Exception)
            {
                MessageBox.Show(Properties.Resources.HistInspectorError, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Lazily loads children for nodes whose Tag is the string "GFID": the node text is the
        /// GFID, and transactions are fetched only when the node has no children or its first child
        /// has empty text.
        /// </summary>
        private void treeView1_BeforeExpand(object sender, TreeViewCancelEventArgs e)
        {
            if (e.Node.Tag.ToString() == "GFID")
            {
                if (e.Node.Nodes.Count == 0 || e.Node.Nodes[0].Text == "")
                {
                    string sGFID = e.Node.Text.ToString();
                    // Single quotes are doubled so the GFID stays one SQL literal; for example the
                    // text O'Neil becomes GFID = 'O''Neil'.
                    string sWhereClause = "GFID = '" + sGFID.Replace("'", "''") + "'";
                    IQueryFilter pQueryFilter = new QueryFilterClass();
                    pQueryFilter.WhereClause = sWhereClause;
                    IJTXTransactionSet pTransSet = this.m_transMan.GetLoggedTransactions(pQueryFilter);


                    // Removes any empty-text child before real transaction children are added, so
                    // it cannot remain beside them.
                    e.Node.Nodes.Clear();
                    for (int i = 0; i < pTransSet.Count;i++)
                    {
                        IJTXTransaction pTrans = pTransSet[i];
                        
                        // Each child is labelled "<transaction date> - Job <id>" and tagged with
                        // its IJTXTransaction.
                        string sSenTimeStr = pTrans.TransactionDate + " - Job " + pTrans.JobID.ToString();
                        TreeNode pNode = e.Node.Nodes.Add(sSenTimeStr);
                        pNode.Tag = pTrans;
                    }
                }
             }
        }

        private void treeView1_Click(object sender, EventArgs e)
        {
           
        }

      

        private void treeView1_KeyUp(object sender, KeyEventArgs e)
        {
           
            
        }

        //get seperate areas where both the geometries overlap
        public static IList<IEnvelope> GetChangeArea(IGeometry pGeom1, IGeometry pGeom2)
        {
            // Picks the dimension of the compared parts: points keep dimension 0, polylines
            // dimension 1, and every other type is turned into its boundary lines by PolyToLine
            // and compared in dimension 1, so for polygons only the outlines are compared.
            esriGeometryDimension geomDimension;

            if (pGeom1.GeometryType == esriGeometryType.esriGeometryPoint)
            {
                geomDimension = esriGeometryDimension.esriGeometry0Dimension;
            }
            else if (pGeom1.GeometryType == esriGeometryType.esriGeometryPolyline)
            {
                geomDimension = esriGeometryDimension.esriGeometry1Dimension;
            }
            else
            {
                geomDimension = esriGeometryDimension.esriGeometry1Dimension;
                pGeom1 = PolyToLine(pGeom1);
                pGeom2 = PolyToLine(pGeom2);
            }

            // Intersects the first geometry with the second, then removes that shared part from
            // the first, so the result is the pieces of the first geometry that are not on the
            // second; pieces only on the second are not reported. Example: a square with one edge
            // moved keeps the three shared edges in the intersection and leaves the old edge's
            // line as the difference.
            ITopologicalOperator pTopoOp = (ITopologicalOperator)pGeom1;
            IGeometry intersect = pTopoOp.Intersect(pGeom2, geomDimension);
            IGeometry diff = pTopoOp.Difference(intersect);
            IList<IEnvelope> LineGeomArray = new List<IEnvelope>();

            // Only a collection result yields envelopes, one per part; a single point difference
            // is not a geometry collection, so point inputs give an empty list.
            if (diff is IGeometryCollection)
            {
                IGeometryCollection pCollection;
                pCollection = (IGeometryCollection)diff;

                for (int i = 0; i < pCollection.GeometryCount; i++)
                {
                    IEnvelope pNewEnv;
                    IGeometry pNewGeom = ((IGeometryCollection)diff).get_Geometry(i);
                    pNewEnv = pNewGeom.Envelope;
                    // Each envelope carries the first geometry's spatial reference, which
                    // FeatureSelected copies onto the rectangle polygon it draws.
                    pNewEnv.SpatialReference = pGeom1.SpatialReference;
                    LineGeomArray.Add(pNewEnv);

                }
            }
            return LineGeomArray;
        }

        //converts a polygon into its lines and polylines
        public static IPolyline PolyToLine(IGeometry pPolygon)
        {
            // Each ring of the polygon is copied point for point into a new path, so the polyline
            // has one path per ring, holes included; input that is not a geometry collection fails
            // the cast.
            IGeometryCollection pBoundaryGeomCollection, pNewPolylineCollection;
            pBoundaryGeomCollection = (IGeometryCollection)pPolygon;

            IPolyline newPolyline = new PolylineClass();
            pNewPolylineCollection = (IGeometryCollection)newPolyline;
            for (int i = 0; i < pBoundaryGeomCollection.GeometryCount; i++)
            {
                IPath pPath = new PathClass();
                ((IPointCollection)pPath).AddPointCollection(
                                                         (IPointCollection)
                                                         pBoundaryGeomCollection.get_Geometry(i));
                // Type.Missing for both the before and after arguments appends the path at the
                // end.
                object objectType = Type.Missing;
                pNewPolylineCollection.AddGeometry((IGeometry)pPath, ref objectType, ref objectType);
            }
            return newPolyline;
        }

        /// <summary>
        /// Searches one feature layer with the search geometry, adds a layer node with one OID
        /// child per hit and appends a matching OR clause. Both lists grow together, so index i
        /// pairs a layer with its clause, which GetChanges depends on.
        /// </summary>
        private void PopulateFeaturesInLayer(ILayer layer, IGeometry searchGeometry, ref List<IFeatureLayer> layersWithFeatures, ref List<string> whereClauseList)
        {
            if (layer is IFeatureLayer)
            {
                IFeatureLayer featureLayer = (IFeatureLayer)layer;
                if (layersWithFeatures.Contains(featureLayer))
                {
                    //If searching both the feature layer and the feature class behind it, then we've already recorded the logfile id from one          
                    //
                    return;
                }

                IFeatureClass pFeatureClass = featureLayer.FeatureClass;
                // A layer whose data source is broken has no feature class; it is logged and left
                // out of the search.
                if (pFeatureClass == null)
                {
                    m_database.LogMessage(4, 1000, "Feature layer " + featureLayer.Name + " has a broken data source.  Ignoring this layer");
                    return;
                }
                // Only the dataset and geodataset views are used below; the workspace is looked up
                // but not read further.
                IDataset pDataset = (IDataset)pFeatureClass;
                IWorkspace pWorkspace = pDataset.Workspace;
                IGeoDataset pGeoDataset = (IGeoDataset)pFeatureClass;
                string sOIDColumn = GetOIDColumn(pFeatureClass);

                // Layers are searched only when visible, with an OID field and a spatial reference
                // not named "unknown".
                if (!String.IsNullOrEmpty(sOIDColumn)
                    && featureLayer.Visible && pFeatureClass != null && !pGeoDataset.SpatialReference.Name.Equals("unknown", StringComparison.OrdinalIgnoreCase))
                {
                    ISpatialFilter pSpatialFilter = new SpatialFilterClass();
                    pSpatialFilter.SpatialRel = esriSpatialRelEnum.esriSpatialRelIntersects;
                    pSpatialFilter.GeometryField = pFeatureClass.ShapeFieldName;
                    // Spatial references are compared by name; on a mismatch a clone is projected,
                    // so the caller's search geometry stays in map units for the layers that
                    // follow.
                    if (!pGeoDataset.SpatialReference.Name.Equals(searchGeometry.SpatialReference.Name, StringComparison.OrdinalIgnoreCase))
                    {
                        IGeometry searchClone = (IGeometry)((IClone)searchGeometry).Clone();
                        searchClone.Project(pGeoDataset.SpatialReference);
                        pSpatialFilter.Geometry = searchClone;
                    }
                    else
                    {
                        pSpatialFilter.Geometry = searchGeometry;
                    }
                    // A non-recycling cursor gives a separate feature object per row.
                    IFeatureCursor pFeatureCursor = pFeatureClass.Search(pSpatialFilter, false);
                    IFeature pFeature = pFeatureCursor.NextFeature();

                    TreeNode pParentNode = null;
                    // The layer node is created only once the first hit exists, and it is tagged
                    // with the dataset name so PopulateClosestFeatures can match changes by
                    // DatasetName against the parent's tag.
                    if (pFeature != null)
                    {
                        pParentNode = treeView1.Nodes.Add(layer.Name);
                        pParentNode.Tag = pDataset.Name;

                    }

                    // Builds an OR list of quoted OIDs; hits 3 and 7 on column OBJECTID give
                    // "OBJECTID = '3' OR OBJECTID = '7'".
                    string sWhereClause = null;
                    while (pFeature != null)
                    {

                        string sOID = pFeature.OID.ToString();
                        if (!String.IsNullOrEmpty(sWhereClause))
                        {
                            sWhereClause += " OR ";
                        }
                        sWhereClause += sOIDColumn + " = '" + sOID + "'";
                        // The child's text is the OID, which PopulateClosestFeatures compares with
                        // a change's GFID, and its tag is a copy of the shape, which
                        // FeatureSelected flashes.
                        pParentNode.Nodes.Add(sOID).Tag = pFeature.ShapeCopy;
                        pFeature = pFeatureCursor.NextFeature();
                    }
                    // Only layers with at least one hit enter the lists, keeping their indexes
                    // aligned.
                    if (!String.IsNullOrEmpty(sWhereClause))
                    {
                        layersWithFeatures.Add(layer as IFeatureLayer);
                        whereClauseList.Add(sWhereClause);
                    }

                }
            }
        }

        private void PopulateGraphicsInLayer(ILayer layer, IGeometry searchGeometry, ref string whereClause)
        {
            // Only transaction layers are searched; their graphics container holds one element per
            // logged change.
            if (layer is ITransactionLayer)
            {
                LogDebugMessage("PopulateGraphicsInLayer: Found ITransactionLayer");

                IGraphicsContainer pGraphicContainer = ((ITransactionLayer)layer).GraphicsLayer as IGraphicsContainer;

                pGraphicContainer.Reset();


                // The caller passes the square built around the clicked point. Its centre is the
                // midpoint of the corners: upper left (0,10) and lower right (10,0) give (5,5).
                ESRI.ArcGIS.Geometry.IEnvelope pSearchEnv = searchGeometry as ESRI.ArcGIS.Geometry.IEnvelope;
                IPoint center = (ESRI.ArcGIS.Geometry.IPoint)((IClone)pSearchEnv.UpperLeft).Clone();
                center.X = (pSearchEnv.UpperLeft.X + pSearchEnv.LowerRight.X) / 2;
                center.Y = (pSearchEnv.UpperLeft.Y + pSearchEnv.LowerRight.Y) / 2;


                // Elements are located around that centre with half the square's width as
                // tolerance.
                IEnumElement pEnumElement = pGraphicContainer.LocateElements(center, pSearchEnv.Width / 2);
                //line vertexes are retreived using the LocateElements function
                if (pEnumElement != null)
                {
                    TreeNode pLayerNode = null;
                    TreeNode pSelectedNode = null;
                    pEnumElement.Reset();
                    IElement pEle = pEnumElement.Next();
                    LogDebugMessage("PopulateGraphicsInLayer: Finding points within search geometry and displaying the info");

                    // Point elements outside the square are skipped; lines and polygons returned
                    // by LocateElements are kept whatever their extent.
                    ESRI.ArcGIS.Geometry.IRelationalOperator pTopo = (ESRI.ArcGIS.Geometry.IRelationalOperator)pSearchEnv;

                    while (pEle != null)
                    {
                        IElementProperties props = (IElementProperties)pEle;
                        if ((pEle.Geometry.GeometryType == ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint) && !pTopo.Contains(pEle.Geometry))
                        {
                            //if the geometry is a point, and it is not in the search envelope, go on to the next feature
                            pEle = pEnumElement.Next();
                            continue;
                        }

                        // Each element's custom property must hold the change it stands for; the
                        // cast fails otherwise.
                        IJTXChange pChange = (IJTXChange)props.CustomProperty;
                        //locate the layer node.  if it doesn't exist, create it and place it in the hash set.
                        if (m_treeNodes.ContainsKey(pChange.DatasetName))
                        {
                            pLayerNode = (TreeNode)m_treeNodes[pChange.DatasetName];
                        }
                        else
                        {
                            pLayerNode = treeView1.Nodes.Add(pChange.DatasetName);
                            pLayerNode.Tag = pChange.DatasetName;
                            m_treeNodes.Add(pChange.DatasetName, pLayerNode);
                        }

                        string sFid = GetGFIDFromChangeObject(pChange);

                        // Dataset name plus GFID keeps one GFID node per feature under its layer
                        // node.
                        string nodeKey = pChange.DatasetName + sFid;
                        TreeNode pFidNode = null;
                        //locate the fid node.  this too should be kept as unique
                        if (m_treeNodes.ContainsKey(nodeKey))
                        {
                            pFidNode = (TreeNode)m_treeNodes[nodeKey];
                        }
                        else
                        {
                            pFidNode = pLayerNode.Nodes.Add(sFid);
                            // The GFID node is tagged with the geometry of the first element seen
                            // for it, so selecting it flashes that shape.
                            pFidNode.Tag = pEle.Geometry;
                            m_treeNodes.Add(nodeKey, pFidNode);
                        }

                        //create the change node
                        string nodeText = String.Concat(pChange.ChangeTime, " - ", Properties.Resources.Job, " ", pChange.JobID.ToString());

                        // A change is added only if no sibling under the same GFID node has the
                        // same change time, so two elements for one change give one node.
                        bool changeExists = false;
                        for (int i = 0; i < pFidNode.Nodes.Count; i++)
                        {
                            IJTXChange existingChange = pFidNode.Nodes[i].Tag as IJTXChange;
                            DateTime existingTimeChange = existingChange.ChangeTime;
                            if (existingChange != null && existingTimeChange == pChange.ChangeTime)
                            {
                                changeExists = true;
                                break;
                            }
                        }
                        if (!changeExists)
                        {
                            // The new change node is mapped to its element's geometry for
                            // flashing, and becomes the candidate for selection; the last one
                            // added wins.
                            TreeNode changeNode = pFidNode.Nodes.Add(nodeText);
                            changeNode.Tag = pChange;
                            m_nodeGeometries.Add(changeNode, pEle.Geometry);
                            if (changeNode != null)
                            {
                                pSelectedNode = changeNode;
                            }
                        }

                        pEle = pEnumElement.Next();
                    }
                    LogDebugMessage("PopulateGraphicsInLayer: Done populating tree");

                    // Selecting the node fires AfterSelect and draws it; with no new change, the
                    // details panel is hidden. Each transaction layer repeats this, so a later
                    // layer's result replaces an earlier one's.
                    if (pSelectedNode != null)
                    {
                        treeView1.SelectedNode = pSelectedNode;
                    }
                    else
                    {
                        this.pnlTransactionInfo.Visible = false;
                    }
                    LogDebugMessage("~PopulateGraphicsInLayer");
                }
            }
        }

        /// <summary>
        /// Fills the header labels and a Field/Previous/New table for one change, turning coded
        /// domain values into their names through the row's subtype, then binds the table to the
        /// grid.
        /// </summary>
        private void PopulateGridFromChange(IJTXChange change)
        {
            LogDebugMessage("PopulateGridFromChange");
            string gfID = GetGFIDFromChangeObject(change);
            DataTable myTable = new DataTable("Change Info");

            ClearGrid();
            if (change == null)
            {
                return;
            }
            //setup table
            bool isGeometryChange = false;
            // Only changes with both shapes can show a geometry change; the check uses spatial
            // equality, not object identity.
            if (change.BeforeFeature != null && change.AfterFeature != null)
            {
                LogDebugMessage("PopulateGridFromChange: Determining whether geometry changed");
                isGeometryChange = !((IRelationalOperator) change.BeforeFeature.Shape).Equals(change.AfterFeature.Shape);
            }
            LogDebugMessage("PopulateGridFromChange: Creating columns");
            DataColumn fieldNameColumn = new DataColumn();
            fieldNameColumn.DataType = System.Type.GetType("System.String");
            fieldNameColumn.ColumnName = Properties.Resources.FIELD;
            fieldNameColumn.ReadOnly = true;
            fieldNameColumn.Unique = false;
            myTable.Columns.Add(fieldNameColumn);

            DataColumn beforeValColumn = new DataColumn();
            beforeValColumn.DataType = System.Type.GetType("System.String");
            beforeValColumn.ColumnName = Properties.Resources.PREVIOUS;
            beforeValColumn.AutoIncrement = false;
            beforeValColumn.ReadOnly = true;
            beforeValColumn.Unique = false;
            myTable.Columns.Add(beforeValColumn);

            DataColumn afterValColumn = new DataColumn();
            afterValColumn.DataType = System.Type.GetType("System.String");
            afterValColumn.ColumnName = Properties.Resources.NEW;
            afterValColumn.ReadOnly = true;
            afterValColumn.Unique = false;
            myTable.Columns.Add(afterValColumn);

            //Get the feature class of the change
            IWorkspace pWorkspace = null;

            // The change's own database ID picks its workspace; without one the editor's or the
            // current job's workspace is used.
            string databaseID = change.DatabaseID;
            if (!String.IsNullOrEmpty(databaseID))
            {
                pWorkspace = ((IJTXDatabase2)m_database).GetDataWorkspace(databaseID, "");
            }
            else
            {
                pWorkspace = GetActiveDataWorkspace();
            }
            ITable pTable = null;
            ISubtypes pSubtypes = null;
            int lSubtypeCode = -1;
            if (pWorkspace != null)
            {
                IFeatureWorkspace pFWS = pWorkspace as IFeatureWorkspace;
                // The dataset is opened by name, and every table is treated as having subtypes
                // through ISubtypes.
                pTable = pFWS.OpenTable(change.DatasetName);
                pSubtypes = (ISubtypes)pTable;
                // The subtype is read from the live row only when the GFID parses as an integer,
                // with an unquoted OID clause: GFID "42" gives "OBJECTID = 42". No row leaves the
                // code at -1, so only field-level domains apply.
                if (pSubtypes.HasSubtype && IsNumeric(gfID))
                {
                    //get the subtype from the feature so that we can figure out the 
                    //domain values for any coded value domains
                    LogDebugMessage("PopulateGridFromChange: Determining subtype");
                    IQueryFilter pQueryFilter = new QueryFilterClass();
                    pQueryFilter.WhereClause = pTable.OIDFieldName + " = " + gfID;

                    ICursor pCursor = pTable.Search(pQueryFilter, true);
                    IRow pRow = pCursor.NextRow();
                    if (pRow != null)
                    {
                        lSubtypeCode = ((IRowSubtypes)pRow).SubtypeCode;
                    }
                }
            }

            LogDebugMessage("PopulateGridFromChange: Populating values");
            //create row and put info in it.
            this.lblClassValue.Text = change.DatasetName;
            // The shared null-date sentinel is shown as an empty label.
            if (change.ChangeTime != Globals.ROUGH_NULL_DATE_TIME)//check if the change date is the "null value"
            {
                this.lblDateValue.Text = change.ChangeTime.ToString();
            }
            else
            {
                this.lblDateValue.Text = "";
            }
            // A job ID of 0 is shown blank.
            if (change.JobID != 0)
            {
                this.lblJobIDValue.Text = change.JobID.ToString();
            }
            else
            {
                this.lblJobIDValue.Text = "";
            }
            if (this.lblLoggedBy.Text != "")
            {
                this.lblLoggedByValue.Text = ((IJTXChange2)change).LoggedBy;
            }
            else
            {
                this.lblLoggedByValue.Text = "";
            }
            // Maps insert, update and delete to their resource labels; any other type yields an
            // empty label.
            this.lblTransTypeValue.Text = GetTransactionName(change.ChangeType);

            // A geometry change gets a single "Shape" row with "..." in both columns, since shapes
            // are not shown as text.
            if (isGeometryChange)
            {
                DataRow geomChangeRow = myTable.NewRow();
                geomChangeRow[Properties.Resources.FIELD] = "Shape";
                geomChangeRow[Properties.Resources.PREVIOUS] = "...";
                geomChangeRow[Properties.Resources.NEW] = "...";
                myTable.Rows.Add(geomChangeRow);
            }

            IJTXFeature pBefore = change.BeforeFeature;
            IJTXFeature pAfter = change.AfterFeature;

            // Field count and names come from the after feature for inserts and updates and from
            // the before feature for deletes; any other change type gives -1 and the loop does not
            // run.
            int fieldCount = GetFieldCount(change);
            string myBeforeVal = "";
            string myAfterVal = "";
            object obBeforeVal = null;
            object obAfterVal = null;

            // The grid is filled only when the table was opened; otherwise the labels change but
            // the grid stays cleared.
            if (pTable != null && pSubtypes != null)
            {
                for (int fieldIndex = 0; fieldIndex < fieldCount; fieldIndex++)
                {
                    bool bShouldDisplay = false;
                    string fieldName = GetFieldName(change, fieldIndex);

                    // A missing field name leaves the method at once, before the table is bound to
                    // the grid.
                    if (fieldName == null)
                    {
                        return;
                    }

                    if (NON_DISPLAY_FIELDS.Contains(fieldName, StringComparer.OrdinalIgnoreCase))
                    {
                        continue;
                    }
                    // Inserts list every field with its new value and the INSERT resource text in
                    // the previous column.
                    if (change.ChangeType == jtxTransactionType.jtxTransactionInsert)
                    {
                        obAfterVal = pAfter.get_Value(fieldIndex);
                        if (obAfterVal != null)
                        {
                            myAfterVal = obAfterVal.ToString();
                        }
                        else
                        {
                            myAfterVal = "";
                        }
                        SetDomainValue(pTable, pSubtypes, lSubtypeCode, fieldName, ref myAfterVal);
                        myBeforeVal = Properties.Resources.INSERT;
                        bShouldDisplay = true;


                    }
                    else if (change.ChangeType == jtxTransactionType.jtxTransactionDelete)
                    {
                        obBeforeVal = pBefore.get_Value(fieldIndex);
                        if (obBeforeVal != null)
                        {
                            myBeforeVal = obBeforeVal.ToString();
                        }
                        else
                        {
                            myBeforeVal = "";
                        }
                        SetDomainValue(pTable, pSubtypes, lSubtypeCode, fieldName, ref myBeforeVal);
                        myAfterVal = Properties.Resources.DELETE;
                        bShouldDisplay = true;
                    }
                    //check if the change is an update or a change of attribute
                    else if (change.ChangeType == jtxTransactionType.jtxTransactionUpdate)
                    {
                        obBeforeVal = pBefore.get_Value(fieldIndex);
                        if (obBeforeVal != null)
                        {
                            myBeforeVal = obBeforeVal.ToString();
                        }
                        else
                        {
                            myBeforeVal = "";
                        }
                        obAfterVal = pAfter.get_Value(fieldIndex);

                        if (obAfterVal != null)
                        {
                            myAfterVal = obAfterVal.ToString();
                        }
                        else
                        {
                            myAfterVal = "";
                        }
                        if (!myBeforeVal.Equals(myAfterVal))
                        {
                            SetDomainValue(pTable, pSubtypes, lSubtypeCode, fieldName, ref myBeforeVal);
                            SetDomainValue(pTable, pSubtypes, lSubtypeCode, fieldName, ref myAfterVal);
                            bShouldDisplay = true;
                        }
                    }

                    // Fields that did not change in an update add no row.
                    if (bShouldDisplay)
                    {
                        DataRow workRow = myTable.NewRow();
                        workRow[Properties.Resources.FIELD] = fieldName;
                        workRow[Properties.Resources.PREVIOUS] = myBeforeVal;
                        workRow[Properties.Resources.NEW] = myAfterVal;
                        myTable.Rows.Add(workRow);
                    }
                }
                this.pnlTransactionInfo.Visible = true;
                this.dataGrid1.DataSource = myTable;


            }
            LogDebugMessage("~PopulateGridFromChange");
        }


        /// <summary>
        /// Looks up the field's own domain first and falls back to the subtype's domain only when
        /// none is set and a subtype code is known. Only coded value domains are used, and a value
        /// that does not parse as an integer stays as it was.
        /// </summary>
        private void SetDomainValue(ITable table, ISubtypes subTypes, int subTypeCode, string fieldName, ref string value)
        {

            if (table.Fields.FindField(fieldName) != -1)
            {
                IDomain pDomain = table.Fields.get_Field(table.Fields.FindField(fieldName)).Domain;
                if (pDomain == null && subTypeCode >= 0)
                {
                    pDomain = subTypes.get_Domain(subTypeCode, fieldName);
                }
                if (pDomain != null)
                {
                    if (pDomain is ICodedValueDomain)
                    {
                        ICodedValueDomain codedDomain = (ICodedValueDomain)pDomain;
                        try
                        {
                            int nCodedValue = Convert.ToInt32(value);
                            value = DomainValue(codedDomain, nCodedValue);

                        }
                        catch (Exception)
                        {
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Inserts and updates take the GFID from the after feature, deletes from the before
        /// feature; other change types give null.
        /// </summary>
        private string GetGFIDFromChangeObject(IJTXChange change)
        {
            switch (change.ChangeType)
            {
                case jtxTransactionType.jtxTransactionInsert:
                    return change.AfterFeature.GFID;
                case jtxTransactionType.jtxTransactionDelete:
                    return change.BeforeFeature.GFID;
                case jtxTransactionType.jtxTransactionUpdate:
                    return change.AfterFeature.GFID;
                default:
                    return null;
            }
        }
        /// <summary>
        /// Same side choice as GetGFIDFromChangeObject, so names and values are always read from
        /// the feature that exists.
        /// </summary>
        private int GetFieldCount(IJTXChange change) {
            switch (change.ChangeType)
            {
                case jtxTransactionType.jtxTransactionInsert:
                    return change.AfterFeature.FieldCount;
                case jtxTransactionType.jtxTransactionDelete:
                    return change.BeforeFeature.FieldCount;
                case jtxTransactionType.jtxTransactionUpdate:
                    return change.AfterFeature.FieldCount;
                default:
                    return -1;
            }
        }

        private string GetFieldName(IJTXChange change, int index) {
            switch (change.ChangeType)
            {
                case jtxTransactionType.jtxTransactionInsert:
                    string fieldName = change.AfterFeature.get_FieldName(index);
                    return fieldName;
                case jtxTransactionType.jtxTransactionDelete:
                    fieldName = change.BeforeFeature.get_FieldName(index);
                    return fieldName;
                case jtxTransactionType.jtxTransactionUpdate:
                    fieldName = change.AfterFeature.get_FieldName(index);
                    return fieldName;
                default:
                    return null;
            }
        }
        /// <summary>
        /// Unbinding the grid removes the previous change's rows before a new table is built.
        /// </summary>
        private void ClearGrid() {
            LogDebugMessage("Clearing history inspector grid");
            this.dataGrid1.DataSource = null;
        }

        /// <summary>
        /// Writes the before or after state of the right-clicked change onto its live row in the
        /// editor's workspace, in one edit operation. Nothing happens unless that node holds a
        /// change, the dataset is found and the GFID is an integer.
        /// </summary>
        private void ApplyChanges(bool before)
        {
            if (m_clickedNode == null)
            {

                return;
            }
            if (m_clickedNode.Tag is IJTXChange == false)
            {

                return;
            }

            IJTXChange change = (IJTXChange)m_clickedNode.Tag;
            // The menu items are enabled only while the editor is editing, so its edit workspace
            // is the target here.
            IWorkspace pWorkspace = ((IEditor)m_app.FindExtensionByName("ESRI Object Editor")).EditWorkspace;

            // Looks for a case-insensitive name match among top-level datasets and, one level
            // down, among their subset names such as feature classes inside feature datasets.
            IEnumDatasetName pFDSETNames = pWorkspace.get_DatasetNames(esriDatasetType.esriDTAny);
            pFDSETNames.Reset();
            bool found = false;
            ITable pTable = null;
            IDatasetName pDatasetName = pFDSETNames.Next();
            while (pDatasetName != null)
            {
                if (pDatasetName.Name.Equals(change.DatasetName, StringComparison.OrdinalIgnoreCase))
                {
                    found = true;
                    pTable = (ITable)((IName)pDatasetName).Open();
                    break;
                }


                IEnumDatasetName subNames = pDatasetName.SubsetNames;
                if (subNames != null)
                {
                    IDatasetName subName = subNames.Next();

                    while (subName != null)
                    {
                        if (subName.Name.Equals(change.DatasetName, StringComparison.OrdinalIgnoreCase))
                        {
                            found = true;
                            pTable = (ITable)((IName)subName).Open();
                            break;
                        }
                        subName = subNames.Next();
                    }
                }
                if (found)
                {
                    break;
                }
                pDatasetName = pFDSETNames.Next();
            }

            if (found && IsNumeric(GetGFIDFromChangeObject(change)))
            {                
                IQueryFilter pQueryFilter = new QueryFilterClass();
                // Unquoted OID clause, for example "OBJECTID = 42".
                pQueryFilter.WhereClause = GetOIDColumn(pTable) + " = " + GetGFIDFromChangeObject(change);
                IWorkspaceEdit editWorkspace;

                editWorkspace = (IWorkspaceEdit)pWorkspace;
                // The shape store and the attribute store below fall in one edit operation, so one
                // undo reverts both; it is closed even when no row is found.
                editWorkspace.StartEditOperation();
                ICursor pCursor = pTable.Update(pQueryFilter, false);
                IRow pRow = pCursor.NextRow();
                // Restoring the before state of a row that no longer exists creates a new row;
                // applying the after state to a missing row changes nothing.
                if (pRow == null && before)
                {
                    pRow = pTable.CreateRow();
                }
                if (pRow != null)
                {
                    if (pRow is IFeature)
                    {
                        IFeature pFeature = (IFeature)pRow;

                        IGeometry beforeGeom = null;
                        IGeometry afterGeom = null;
                        if (change.BeforeFeature != null)
                        {
                            beforeGeom = change.BeforeFeature.Shape;
                        }

                        if (change.AfterFeature != null)
                        {
                            afterGeom = change.AfterFeature.Shape;
                        }

                        // With only one shape, as for inserts and deletes, that shape is written
                        // whichever state was chosen.
                        if (beforeGeom == null || afterGeom == null)
                        {
                            if (beforeGeom != null)
                            {
                                pFeature.Shape = beforeGeom;
                            }
                            else
                            {
                                pFeature.Shape = afterGeom;
                            }
                        }
                        else if (before)
                        {
                            pFeature.Shape = change.BeforeFeature.Shape;
                        }
                        else
                        {
                            pFeature.Shape = change.AfterFeature.Shape;
                        }
                    }
                    // The shape is stored before the attribute loop, and the row is stored again
                    // after it.
                    pRow.Store();
                    string fieldName;

                    IJTXFeature pBefore = change.BeforeFeature;
                    IJTXFeature pAfter = change.AfterFeature;
                    int fieldCount = this.GetFieldCount(change);
                    // Attributes are matched by name: fieldIndex addresses the history feature and
                    // fieldNum the live table, whose field order can differ. Fields missing from
                    // the table, not editable, or of geometry type are skipped.
                    for (int fieldIndex = 0; fieldIndex < fieldCount; fieldIndex++)
                    {
                        fieldName = this.GetFieldName(change, fieldIndex);

                        if (fieldName == null)
                        {
                            continue;
                        }
                        int fieldNum = pTable.FindField(fieldName);
                        if (fieldNum == -1)
                            continue;
                        IField pField = pTable.Fields.get_Field(fieldNum);

                        if (pField != null && pField.Editable == true && pField.Type != esriFieldType.esriFieldTypeGeometry)
                        {
                            // A chosen side with no feature copies no attributes.
                            if (before && pBefore != null)
                            {

                                pRow.set_Value(fieldNum, change.BeforeFeature.get_Value(fieldIndex));
                            }
                            else if (!before && pAfter != null)
                            {
                                pRow.set_Value(fieldNum, change.AfterFeature.get_Value(fieldIndex));
                            }
                        }
                    }                    
                    pRow.Store();
                    MessageBox.Show(Properties.Resources.ChangesApplied, Properties.Resources.ApplyChanges, MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                editWorkspace.StopEditOperation();
                //not going to release the pRow so that the rows are not moved
                if (System.Runtime.InteropServices.Marshal.IsComObject(pCursor)) System.Runtime.InteropServices.Marshal.ReleaseComObject(pCursor);
            }
        }
        /// <summary>
        /// Handles both node kinds: a change node fills the grid and draws its shapes, and a node
        /// tagged with a geometry clears the drawing and flashes that geometry. Any exception is
        /// logged and shown in a message box.
        /// </summary>
        private void FeatureSelected(TreeNode node) {
            try
            {
                LogDebugMessage("FeatureSelected");
                if (node == null)
                {
                    return;
                }

                if (node.Tag is IJTXChange)
                {
                    LogDebugMessage("FeatureSelected: The selected node contains a change");
                    // Drops the previous drawing and refreshes before the new lists are built.
                    ClearDrawing();
                    IJTXChange pChange = (IJTXChange)node.Tag;
                    // The grid is hidden while its table is rebuilt, then shown again.
                    this.dataGrid1.Visible = false;
                    PopulateGridFromChange(pChange);

                    this.dataGrid1.Visible = true;
                    this.pnlTransactionInfo.Visible = true;
                    if (pChange == null)
                    {
                        return;
                    }

                    LogDebugMessage("FeatureSelected: Drawing before and after features");
                    // A new bag per selection, in the map's spatial reference, so AfterDraw never
                    // mixes shapes from two changes.
                    m_geomCol = new ESRI.ArcGIS.Geometry.GeometryBagClass();
                    ((IGeometryBag)m_geomCol).SpatialReference = Map.SpatialReference;

                    m_drawSymCol = new System.Collections.ArrayList();
                    m_elementCol = new ESRI.ArcGIS.Carto.ElementCollectionClass();


                    IGeometry beforeGeom = null;
                    IGeometry afterGeom = null;
                    if (pChange.BeforeFeature != null)
                    {
                        beforeGeom = pChange.BeforeFeature.Shape;
                    }
                    if (pChange.AfterFeature != null)
                    {
                        afterGeom = pChange.AfterFeature.Shape;
                    }

                    // Inserts and deletes have one shape and draw it unfaded; updates draw both,
                    // the before shape faded.
                    bool drawOneGeom = beforeGeom == null || afterGeom == null;
                    IGeometry geomClone1 = null;
                    IGeometry geomClone2 = null;
                    object index = 0;
                    object value = System.Type.Missing;
                    if (drawOneGeom)
                    {
                        if (beforeGeom != null)
                        {
                            // Shapes are projected to the map's spatial reference when the names
                            // differ; see SetCorrectSpatRef.
                            geomClone1 = SetCorrectSpatRef(beforeGeom, beforeGeom.SpatialReference);
                        }
                        else
                        {
                            //showing geom for insert and delete
                            geomClone1 = SetCorrectSpatRef(afterGeom, afterGeom.SpatialReference);
                        }
                        m_geomCol.AddGeometry(geomClone1, ref index, ref value);                        
                        // A symbol is appended for every geometry added, keeping index i of both
                        // lists in step for AfterDraw.
                        m_drawSymCol.Add(GetDrawSym(geomClone1.GeometryType, pChange.ChangeType, false));
                    }
                    else
                    {
                        //showing geom for update
                        geomClone1 = SetCorrectSpatRef(beforeGeom, beforeGeom.SpatialReference);
                        if (!m_hideBefore)
                        {
                            m_geomCol.AddGeometry(geomClone1, ref index, ref value);
                            m_drawSymCol.Add(GetDrawSym(geomClone1.GeometryType, pChange.ChangeType, true));
                        }

                        geomClone2 = SetCorrectSpatRef(afterGeom, afterGeom.SpatialReference);
                        if (!m_hideAfter)
                        {
                            // The after shape goes in at the current count, behind the before
                            // shape when that one is shown.
                            index = m_geomCol.GeometryCount;
                            m_geomCol.AddGeometry(geomClone2, ref index, ref value);
                            m_drawSymCol.Add(GetDrawSym(geomClone2.GeometryType, pChange.ChangeType, false));
                        }

                        // Change boxes are computed from both shapes even when one is hidden; each
                        // envelope becomes a rectangle drawn with the dashed change symbol.
                        if (chkHighlight.Checked)
                        {
                            LogDebugMessage("FeatureSelected: Drawing difference box");
                            IList<IEnvelope> areas = GetChangeArea(geomClone1, geomClone2);
                            foreach (IEnvelope env in areas)
                            {
                                IPolygon polygon = new PolygonClass();
                                ISegmentCollection lineCollection = polygon as ISegmentCollection;
                                // SetRectangle builds the four-sided ring of the envelope.
                                lineCollection.SetRectangle(env);
                                polygon.SpatialReference = env.SpatialReference;
                                m_geomCol.AddGeometry(lineCollection as IGeometry, ref value, ref value);
                                m_drawSymCol.Add(GetChangeSym());
                            }
                        }
                    }

                    LogDebugMessage("FeatureSelected: Refreshing");
                    // The foreground refresh makes the view redraw, which calls AfterDraw to paint
                    // the lists.
                    m_activeView.PartialRefresh(esriViewDrawPhase.esriViewForeground, null, null);

                    // Only change nodes built from transaction graphics have a stored geometry;
                    // that element is also flashed.
                    if (m_nodeGeometries != null && m_nodeGeometries.Contains(node))
                    {
                        Globals.FlashGeometry(m_activeView.ScreenDisplay, (IGeometry)m_nodeGeometries[node]);
                    }
                }
                else if (node.Tag is IGeometry)
                {
                    // A geometry node (a feature's OID or a graphic's GFID): an empty bag replaces
                    // the old drawing, the details panel is hidden and the shape is flashed.
                    LogDebugMessage("FeatureSelected: Node contains a geometry, so draw and flash the geometry");
                    m_geomCol = new ESRI.ArcGIS.Geometry.GeometryBagClass();
                    ((IGeometryBag)m_geomCol).SpatialReference = Map.SpatialReference;

                    m_drawSymCol = new System.Collections.ArrayList();
                    m_elementCol = new ESRI.ArcGIS.Carto.ElementCollectionClass();
                    m_activeView.PartialRefresh(esriViewDrawPhase.esriViewForeground, null, null);
                    this.pnlTransactionInfo.Visible = false;
                    Globals.FlashGeometry(m_activeView.ScreenDisplay, (IGeometry)node.Tag);
                }
            }
            catch (Exception e)
            {
                LogDebugMessage("FeatureSelected: An error occured " + e.Message);
                MessageBox.Show(e.ToString());
            }
        }

        /// <summary>
        /// Hollow fill whose outline is a dashed reddish line: colour (255, 80, 80), a 5-on 5-off
        /// pattern, width 2.
        /// </summary>
        private ISymbol GetChangeSym() {

            SimpleFillSymbol fillSym = new SimpleFillSymbolClass();
            ICartographicLineSymbol pCLineSym = new CartographicLineSymbolClass( );
            IRgbColor pColor = new RgbColorClass();
            ILineProperties lineProps = (ILineProperties)pCLineSym;
            ITemplate pTemplate = new TemplateClass();
            pColor.Red = 255;
            pColor.Green = pColor.Blue = 80;
            pCLineSym.Color = pColor;
            pTemplate.AddPatternElement(5, 5);
            pTemplate.Interval = 1;
            lineProps.Offset = 0;
            lineProps.Template = pTemplate;
            pCLineSym.Width = 2;
            IColor pPolyColor = new RgbColorClass();
            pPolyColor.NullColor = true;
            fillSym.Color = pPolyColor;
            fillSym.Outline = pCLineSym;
            return (fillSym as ISymbol);
        }

        /// <summary>
        /// Colour by change type: inserts green (0,255,0), deletes red (255,0,0), updates blue
        /// (100,180,255), or pale (180,230,250) when faded for the before shape. Types other than
        /// point, polyline and polygon get no symbol.
        /// </summary>
        private ISymbol GetDrawSym(esriGeometryType lGeomType, jtxTransactionType lTransType, bool bFaded) {
            ISymbol pSymbol = null;
            IGraphicsContainer pGraphicsContainer = (IGraphicsContainer)m_activeView;

            IRgbColor pColor = new RgbColorClass();

            switch (lTransType)
            {
                case jtxTransactionType.jtxTransactionInsert:
                    pColor.Green = 255;
                    break;
                case jtxTransactionType.jtxTransactionDelete:
                    pColor.Red = 255;
                    break;
                case jtxTransactionType.jtxTransactionUpdate:
                    if (bFaded)
                    {
                        pColor.Red = 180;
                        pColor.Blue = 250;
                        pColor.Green = 230;
                    }
                    else
                    {
                        pColor.Blue = 255;
                        pColor.Red = 100;
                        pColor.Green = 180;
                    }
                    break;
            }
            switch (lGeomType)
            {
                case esriGeometryType.esriGeometryPoint:
                    pSymbol = GetPointSymbol(pColor);
                    break;
                case esriGeometryType.esriGeometryPolyline:
                    pSymbol = GetLineSymbol(pColor);
                    break;
                case esriGeometryType.esriGeometryPolygon:
                    pSymbol = GetPolySymbol(pColor);
                    break;
            }
            return pSymbol;
        }

        /// <summary>
        /// Solid fill in the given colour with a default simple line outline.
        /// </summary>
        private ISymbol GetPolySymbol(IColor pColor) {
            ISimpleLineSymbol pLineSymbol = new SimpleLineSymbolClass();
            SimpleFillSymbol fSymbol = new SimpleFillSymbolClass();
            ((ISimpleFillSymbol)fSymbol).Color = pColor;
            ((ISimpleFillSymbol)fSymbol).Outline = pLineSymbol;

            return (ISymbol)fSymbol;


        }

        /// <summary>
        /// Simple marker of size 5.
        /// </summary>
        private ISymbol GetPointSymbol(IColor pColor) {

            SimpleMarkerSymbol markSymbol = new SimpleMarkerSymbolClass();
            ((ISimpleMarkerSymbol)markSymbol).Color = pColor;
            ((ISimpleMarkerSymbol)markSymbol).Size = 5;

            return (ISymbol)markSymbol;
        }

        /// <summary>
        /// Simple line of width 2.
        /// </summary>
        private ISymbol GetLineSymbol(IColor pColor) {
            SimpleLineSymbol p = new SimpleLineSymbolClass();

            ((ISimpleLineSymbol)p).Color = pColor;
            ((ISimpleLineSymbol)p).Width = 2;

            return (ISymbol)p;
        }


        /// <summary>
        /// Prefers the editor's workspace while an edit session is open; otherwise uses the current
        /// job's active data workspace from the extension named in the resources. Returns null when
        /// neither applies or any call throws.
        /// </summary>
        private IWorkspace GetActiveDataWorkspace()
        {
            try
            {
                if (m_app != null)
                {

                    IExtension extension;
                    extension = m_app.FindExtensionByName("ESRI Object Editor");
                    if (extension != null)
                    {
                        IEditor pEditor = extension as IEditor;
                        if (pEditor.EditState != esriEditState.esriStateNotEditing)
                        {

                            return pEditor.EditWorkspace;

                        }
                    }
                }

                if (m_app != null)
                {
                    IExtension extension;
                    extension = m_app.FindExtensionByName(Properties.Resources.ExtensionName);
                    if (extension != null)
                    {
                        IJTXJob2 pJob = (IJTXJob2)((IJTXExtension)extension).Job;
                        IJTXDatabase2 pDB = (IJTXDatabase2)m_database;
                        IJTXDataWorkspaceName pDateWorkspace = pJob.ActiveDatabase;
                        return pDB.GetDataWorkspace(pDateWorkspace.DatabaseID, pDateWorkspace.Version);

                    }
                }
                return null;
            }
            catch (Exception)
            {
                return null;
            }
        }


        /// <summary>
        /// Scans the domain's codes in order and returns the name of the first whose value converts
        /// to the same integer; codes that do not convert are skipped. Example: codes {1: Open}: 1
        /// gives "Open", 3 gives "3".
        /// </summary>
        private string DomainValue(ICodedValueDomain pDomain, long domainValue)
        {
           
            for (int i = 0; i < pDomain.CodeCount; i++)
            {
                try
                {
                    if (Convert.ToInt32(pDomain.get_Value(i)) == domainValue)
                    {
                        return pDomain.get_Name(i);
                    }
                }
                catch (Exception )
                {
                }
            }
            return domainValue.ToString();
        }

        /// <summary>
        /// True when Convert.ToInt32 accepts the text, so "42" passes and "3.5" or text beyond the
        /// Int32 range fails; null also passes, since Convert.ToInt32 returns 0 for a null string.
        /// </summary>
        private static bool IsNumeric(string sString)
        {
            try
            {
                // ReSharper disable once UnusedVariable
                int nConverted = Convert.ToInt32(sString);                
                return true;
            }
            catch (Exception)
            {
                return false;
            }
        }



        /// <summary>
        /// An empty result makes PopulateFeaturesInLayer skip the layer.
        /// </summary>
        private string GetOIDColumn(IClass objectClass)
        {
          
            
            if (objectClass != null)
            {
                return objectClass.OIDFieldName;
            }
            else
            {
                return "";
            }
        }

        private string GetTransactionName(jtxTransactionType transType){
            switch (transType){
                case jtxTransactionType.jtxTransactionInsert:
                    return Properties.Resources.TransTypeAdd;
                case jtxTransactionType.jtxTransactionUpdate:
                    return Properties.Resources.TransTypeModify;
                case jtxTransactionType.jtxTransactionDelete:
                    return Properties.Resources.TransTypeDelete;
                default:
                    return "";
            }
        
        }

        private object ConvertValueToType(IField pField, string sValue)
        {


            if (pField.Type == esriFieldType.esriFieldTypeString || pField.Type == esriFieldType.esriFieldTypeGUID)
            {
                return sValue;
            }
            else if (pField.Type == esriFieldType.esriFieldTypeDouble || pField.Type == esriFieldType.esriFieldTypeSingle)
            {
                try
                {
                    return Convert.ToDouble(sValue);

                }
                catch (Exception)
                {
                }

            }
            if (pField.Type == esriFieldType.esriFieldTypeInteger || pField.Type == esriFieldType.esriFieldTypeSmallInteger)
            {
                try
                {
                    return (long)Convert.ToInt32(sValue);

                }
                catch (Exception)
                {
                }

            }
            if (pField.Type == esriFieldType.esriFieldTypeDate)
            {

                return DateTime.Parse(sValue);
            }

            return null;
        }

        /// <summary>
        /// Map units per pixel times the pixel count. Example: a device frame 800 pixels wide
        /// showing 4000 map units gives 5 units per pixel, so 16 pixels become 80 units.
        /// </summary>
        private double ConvertPixelsToMapUnits(IActiveView pActiveView, double pixelUnits)
        {
            // Uses the ratio of the size of the map in pixels to map units to do the conversion
            int pixelExtent = pActiveView.ScreenDisplay.DisplayTransformation.DeviceFrame.right - pActiveView.ScreenDisplay.DisplayTransformation.DeviceFrame.left;
            double realWorldDisplayExtent = pActiveView.ScreenDisplay.DisplayTransformation.VisibleBounds.Width;
            double sizeOfOnePixel = realWorldDisplayExtent / pixelExtent;
            return pixelUnits * sizeOfOnePixel;
        }



        /// <summary>
        /// Reads the logged changes for each layer with its where clause at the same index and
        /// concatenates them in layer order.
        /// </summary>
        private List<IJTXChange> GetChanges(IJTXDatabase db, List<IFeatureLayer> layers, List<string> whereClauseList)
        {
            List<IJTXChange> listChanges = new List<IJTXChange>();
            for (int i = 0; i < layers.Count; i++)
            {
                LogDebugMessage("GetChanges: Layer = " + ((IDataset) layers[i].FeatureClass).Name);
                LogDebugMessage("GetChanges: Where clause = " + whereClauseList[i]);

                List<JobSessionRecord> sessions;

                IJTXChangeSet pChangeSet = GDBHistoryTransactionHelper.GetChangesFromWhereClause(this.m_database, "",
                                      layers[i].FeatureClass, whereClauseList[i], null, out sessions);
                for (int j = 0; j < pChangeSet.Count; j++)
                {
                    listChanges.Add(pChangeSet[j]);
                }
            }
            return listChanges;
        }

        /// <summary>
        /// Logs only once a database is set; calls made earlier are dropped.
        /// </summary>
        private void LogDebugMessage(string msg)
        {
            if (m_database != null)
            {
                m_database.LogMessage(5, 500, msg);
            }
        }

        /// <summary>
        /// Attached to the active view's AfterDraw: paints each geometry in m_geomCol with the
        /// symbol at the same index, then every element, between StartDrawing and FinishDrawing.
        /// </summary>
        private void AfterDraw(IDisplay pDisplay, esriViewDrawPhase pPhase)
        {
            //if nothing to draw, don't!
            if (m_geomCol == null)
            {
                return;
            }
            // Nothing to draw when both collections are empty.
            if (m_geomCol.GeometryCount == 0 && m_elementCol.Count == 0)
            {

                return;
            }
            m_activeView.ScreenDisplay.StartDrawing(0, -1);

            for (int i = 0; i < m_geomCol.GeometryCount; i++)
            {
                //draw the geomety with the appropriate symbol
                IGeometry pGeometry = m_geomCol.get_Geometry(i);
                m_activeView.ScreenDisplay.SetSymbol((ISymbol)m_drawSymCol[i]);
                // Only points, polylines and polygons are drawn; other geometry types are passed
                // over.
                if (pGeometry.GeometryType == esriGeometryType.esriGeometryPoint)
                {
                    m_activeView.ScreenDisplay.DrawPoint(pGeometry);
                }
                if (pGeometry.GeometryType == esriGeometryType.esriGeometryPolyline)
                {
                    m_activeView.ScreenDisplay.DrawPolyline(pGeometry);
                }
                if (pGeometry.GeometryType == esriGeometryType.esriGeometryPolygon)
                {
                    m_activeView.ScreenDisplay.DrawPolygon(pGeometry);
                }
            }
            for (int i = 0; i < m_elementCol.Count; i++)
            {
                IElement pEle;
                int qID;
                m_elementCol.QueryItem(i, out pEle, out qID);
                pEle.Draw(pDisplay, null);
            }
            m_activeView.ScreenDisplay.FinishDrawing();
        }
        /// <summary>
        /// Nulls the geometry and symbol lists so the next AfterDraw returns early, then refreshes
        /// the foreground to erase the last drawing; without a view it only nulls the lists.
        /// </summary>
        public void ClearDrawing()
        {
            if (m_database != null)
            {
                LogDebugMessage("Clearing history before/after graphics");
            }

            m_geomCol = null;
            m_drawSymCol = null;
            if (m_activeView == null)
            {
                return;
            }
            m_activeView.PartialRefresh(esriViewDrawPhase.esriViewForeground, null, null);            
        }


        /// <summary>
        /// Projects a clone of the shape into the map's spatial reference when the names differ, so
        /// the history feature's own shape is left unchanged. The shape is returned as is when
        /// either spatial reference is missing or the names match.
        /// </summary>
        private IGeometry SetCorrectSpatRef(IGeometry pGeom, ISpatialReference pSpatRef)
        {

            if (pSpatRef == null)
            {
                return pGeom;
            }
            if (this.m_spatRefMap == null)
            {
                return pGeom;
            }
            if (!pSpatRef.Name.Equals(this.m_spatRefMap.Name, StringComparison.OrdinalIgnoreCase))
            {
   
                LogDebugMessage("Spatial References do not match, projecting from " + pSpatRef.Name + " to " + this.m_spatRefMap.Name);
                //We are doing this because the pGeom has the db spatref, and to project it in the activeview's sr we have to set the proper spatref
                pGeom = (IGeometry)((IClone)pGeom).Clone();
                pGeom.SpatialReference = pSpatRef;
                pGeom.Project(this.m_spatRefMap);
                LogDebugMessage("Done projecting geometry to correct spatial reference");

            }
            return pGeom;
        }

        /// <summary>
        /// Right-click on a change node opens the apply menu. Before values can be applied to
        /// deletes and updates, after values to inserts and updates, and both only while editing;
        /// an insert enables only the after item.
        /// </summary>
        private void treeView1_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == System.Windows.Forms.MouseButtons.Right)
            {
                // Get the node that the user has clicked.
                TreeNode node = treeView1.GetNodeAt(e.X, e.Y);
                if (node != null && node.Tag is IJTXChange)
                {
                    IJTXChange change = (IJTXChange)node.Tag;
                    bool isBeforeSelected = change.ChangeType == jtxTransactionType.jtxTransactionDelete || change.ChangeType == jtxTransactionType.jtxTransactionUpdate;
                    bool isAfterSelected = change.ChangeType == jtxTransactionType.jtxTransactionInsert || change.ChangeType == jtxTransactionType.jtxTransactionUpdate;

                    IEditor editor = (IEditor)m_app.FindExtensionByName("ESRI Object Editor");
                    mnuItemApplyBeforeVals.Enabled = editor.EditState == esriEditState.esriStateEditing && isBeforeSelected;
                    mnuItemApplyAfterVals.Enabled = editor.EditState == esriEditState.esriStateEditing && isAfterSelected;
                    System.Drawing.Point screenPoint = new System.Drawing.Point(e.X, e.Y);
                    // The node is remembered for ApplyChanges; a right-click does not change the
                    // tree's selection.
                    m_clickedNode = node;
                    contextMenu1.Show(sender as System.Windows.Forms.Control, screenPoint);
                }
            }
        }


        /// <summary>
        /// Screen pixel coordinates of the last search, kept so a combo change can repeat it.
        /// </summary>
        private int m_x;
        private int m_y;

        #region presenter methods

        /// <summary>
        /// Entry point for a new point: clears the grid, drawing and details panel, stores the
        /// inputs, then runs the search for the current mode.
        /// </summary>
        public void PopulateTreeView(IApplication application, IMap map, int x, int y)
        {
            ClearGrid();
            ClearDrawing();
            this.pnlTransactionInfo.Visible = false;
            this.m_app = application;
            this.m_activeMap = map;
            this.m_x = x;
            this.m_y = y;

            if (this.m_layerSelection == LayerSelection.FeatureLayers)
            {
                PopulateClosestFeatures(application, map);
            }
            else if (m_layerSelection == LayerSelection.GraphicLayers)
            {
                PopulateClosestGraphics(application, map);
            }
        }


        #endregion

        #region Query methods


        /// <summary>
        /// Populates the History Inspector treeview with the Features in the map that the x and y values(parameters) hit on
        /// </summary>
        /// <param name="application"></param>
        /// <param name="map"></param>
        public void PopulateClosestFeatures(IApplication application, IMap map)
        {
            // Returns until OnCreate has attached a view.
            if (ActiveView == null)
            {
                return;
            }
            LogDebugMessage("PopulateClosestFeatures");
            this.m_app = application;
            treeView1.Nodes.Clear();
            LogDebugMessage("PopulateClosestFeatures: Building search geometry");
            IPoint searchPoint;
            // ToMapPoint gives a point, so the branch below always builds a square 16 pixels wide
            // around it.
            IGeometry searchGeometry = ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(m_x, m_y);
            searchGeometry.SpatialReference = map.SpatialReference;
            double dTol = ConvertPixelsToMapUnits(ActiveView, 16); //Determine the appropriate pixel tolerance
            if ((searchGeometry is ESRI.ArcGIS.Geometry.IPoint))
            {
                LogDebugMessage("PopulateClosestFeatures: Buffering point search geometry");
                //If the geometry is a Point then search with the point geom
                searchPoint = (ESRI.ArcGIS.Geometry.IPoint)searchGeometry;
                ESRI.ArcGIS.Geometry.IEnvelope pEnv = searchPoint.Envelope;
                // A point's envelope has no size; width and height are set first and the box is
                // then centred on the point. Example: point (100, 200) and a tolerance of 80 give
                // x 60 to 140 and y 160 to 240.
                pEnv.Width = dTol;
                pEnv.Height = dTol;
                pEnv.CenterAt(searchPoint);

                searchGeometry = (ESRI.ArcGIS.Geometry.IGeometry)pEnv; //Create the search geometry
            }
            else
            {
                searchPoint = null;
            }

            // Recursive enumeration also yields layers inside groups, so a layer can be reached
            // both directly and through its group; PopulateFeaturesInLayer skips repeats.
            IEnumLayer pEnumLayer = map.get_Layers(null, true);
            pEnumLayer.Reset();
            LogDebugMessage("PopulateClosestFeatures: Building where clause");

            List<string> whereClauseList = new List<string>();
            List<IFeatureLayer> layersWithFeatures = new List<IFeatureLayer>();

            IQueryFilter pQueryFilter = new QueryFilterClass();

            ILayer pLayer = pEnumLayer.Next();
            while (pLayer != null)
            {
                // Annotation layers are tested first, so one that also exposes ICompositeLayer is
                // searched as itself, not through its sublayers.
                if (pLayer is IAnnotationLayer)
                {
                    PopulateFeaturesInLayer(pLayer, searchGeometry, ref layersWithFeatures, ref whereClauseList);

                }
                else if (pLayer is ICompositeLayer)
                {
                    ICompositeLayer pCompositeLayer = (ICompositeLayer)pLayer;
                    for (int i = 0; i < pCompositeLayer.Count; i++)
                    {
                        pLayer = pCompositeLayer.get_Layer(i);
                        PopulateFeaturesInLayer(pLayer, searchGeometry, ref layersWithFeatures, ref whereClauseList);
                    }
                }
                else
                {
                    PopulateFeaturesInLayer(pLayer, searchGeometry, ref layersWithFeatures, ref whereClauseList);
                }
                pLayer = pEnumLayer.Next(); //move to the next layer
            }

            // With no hits the tree stays empty and no history is read.
            if (whereClauseList.Count == 0)
            {
                //bail if there was nothing to search for
                LogDebugMessage("Empty where clause, so nothing to display");
                return;
            }
            //Performance issue: Searching the whole database like this is not the best way to search for the change. 
            //Maybe there is a better way to find qualified changes to display
            List<IJTXChange> qualifiedChanges = GetChanges(m_database, layersWithFeatures, whereClauseList);

            TreeNode nodeToSelect = null;
            List<String> foundErrors = new List<string>();
            for (int i = 0; i < qualifiedChanges.Count; i++)
            {
                try
                {
                    IJTXChange change = qualifiedChanges[i];
                    if (change.ChangeType == jtxTransactionType.jtxTransactionUpdate )
                    {
                        i++;
                    }
                    // Each change is placed under every OID node whose text equals its GFID and
                    // whose layer node's tag equals its dataset name.
                    string sDatasetName = change.DatasetName;
                    string fid = GetGFIDFromChangeObject(change);
                    if (fid == null)
                    {
                        return;
                    }
                
                    //Search through the existing treeview for nodes that have the same dataset name
                    for (int ni = 0; ni < treeView1.Nodes.Count; ni++)
                    {
                        TreeNode tn = treeView1.Nodes[ni];
                        for (int nj = 0; nj < tn.Nodes.Count; nj++)
                        {
                            TreeNode fidNode = tn.Nodes[nj];
                            if (fidNode.Text.Equals(fid, StringComparison.OrdinalIgnoreCase) && fidNode.Parent.Tag.ToString().Equals(sDatasetName, StringComparison.OrdinalIgnoreCase))
                            {
                                // assume changes are read in chronological order from logfile.  This logic finds the correct node
                                // to insert into based on their change time
                                int nk = 0;
                                // Inserts before the first existing change with a later time,
                                // keeping each node's children in time order. Example: existing
                                // 09:00 and 11:00 with a new 10:00 give nk = 1; an equal time goes
                                // after its twin.
                                for (; nk < fidNode.Nodes.Count; nk++)
                                {
                                    IJTXChange pexistingChange = (IJTXChange)fidNode.Nodes[nk].Tag;
                                    if (change.ChangeTime < pexistingChange.ChangeTime)
                                    {
                                        break;
                                    }  
                                }

                                TreeNode changeNode = new TreeNode(change.ChangeTime + " - " + Properties.Resources.Job + " " + change.JobID.ToString());
                                changeNode.Tag = change;
                                // The first matched OID node is remembered for the final
                                // selection.
                                if (nodeToSelect == null)
                                {
                                    nodeToSelect = fidNode;
                                }
                               
                                fidNode.Nodes.Insert(nk, changeNode);
                            }
                        }
                    }
                }

                catch (Exception ex)
                {
                    
                    //Sometimes errors occur due to all the different types of geodatabases
                    //but this should not affect the whole process
                    if (!foundErrors.Contains(ex.Message))
                    {
                        LogDebugMessage("PopulateClosestFeatures: Error adding changes to tree view " + ex.Message);
                        foundErrors.Add(ex.Message);
                        MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    }
                    
                }
            }
            // Selects the last child of the first matched OID node, its latest change, which fires
            // AfterSelect and draws it; with no match the details panel is hidden.
            if (nodeToSelect != null)
            {
                if (nodeToSelect.Nodes.Count > 0 )
                {
                    treeView1.SelectedNode = nodeToSelect.Nodes[nodeToSelect.Nodes.Count - 1];
                }
            }
            else
            {
                this.pnlTransactionInfo.Visible = false;
            }
            LogDebugMessage("~PopulateClosestFeatures");

        }

        /// <summary>
        /// Rebuilds the tree from transaction layer graphics around the stored point, using the
        /// same 16-pixel square as the feature search.
        /// </summary>
        public void PopulateClosestGraphics(IApplication application, IMap map)
        {
            if (ActiveView == null)
            {
                return;
            }

            LogDebugMessage("PopulateClosestGraphics");
            m_app = application;
            treeView1.Nodes.Clear();

            // The lookup tables are emptied so keys from the last search do not point at removed
            // nodes.
            if (m_treeNodes == null)
            {
                m_treeNodes = new Hashtable();
            }
            else
            {
                m_treeNodes.Clear();
            }

            if (m_nodeGeometries == null)
            {
                m_nodeGeometries = new Hashtable();
            }
            else
            {
                m_nodeGeometries.Clear();
            }

            LogDebugMessage("PopulateClosestGraphics: Building search geometry");
            IPoint searchPoint;
            IGeometry searchGeometry = ActiveView.ScreenDisplay.DisplayTransformation.ToMapPoint(m_x, m_y);
            searchGeometry.SpatialReference = map.SpatialReference;
            double dTol = ConvertPixelsToMapUnits(ActiveView, 16); //Determine the appropriate pixel tolerance
            if ((searchGeometry is ESRI.ArcGIS.Geometry.IPoint))
            {
                LogDebugMessage("PopulateClosestGraphics: Buffering point search geometry");
                //If the geometry is a Point then search with the point geom
                searchPoint = (ESRI.ArcGIS.Geometry.IPoint)searchGeometry;
                ESRI.ArcGIS.Geometry.IEnvelope pEnv = searchPoint.Envelope;
                pEnv.Width = dTol;
                pEnv.Height = dTol;
                pEnv.CenterAt(searchPoint);

                searchGeometry = (ESRI.ArcGIS.Geometry.IGeometry)pEnv; //Create the search geometry
            }
            else
            {
                searchPoint = null;
            }

            IEnumLayer pEnumLayer = map.get_Layers(null, true);
            pEnumLayer.Reset();
            LogDebugMessage("PopulateClosestGraphics: Building where clause");

            string whereClause = "";

            ILayer pLayer = pEnumLayer.Next();
            while (pLayer != null)
            {
                // Only sublayers of composite layers are passed on; top-level layers that are not
                // composite are not searched here.
                if (pLayer is ICompositeLayer)
                {
                    ICompositeLayer pCompositeLayer = (ICompositeLayer)pLayer;
                    for (int i = 0; i < pCompositeLayer.Count; i++)
                    {
                        pLayer = pCompositeLayer.get_Layer(i);
                        // Every sublayer is passed; PopulateGraphicsInLayer ignores those that are
                        // not transaction layers.
                        PopulateGraphicsInLayer(pLayer, searchGeometry, ref whereClause);
                    }
                }

                pLayer = pEnumLayer.Next(); //move to the next layer
            }
            LogDebugMessage("~PopulateClosestGraphics");
        }


        #endregion

        #region "Component Category Registration"
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(string regKey)
        {
            // Runs during COM registration with the class's registry key.
            MxDockableWindows.Register(regKey);
            //Register the component in the Dockable Window category.

        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(string regKey)
        {
            //Unregister the component from the Dockable Window category.
            MxDockableWindows.Unregister(regKey);
        }
        #endregion

        #region "IDockableWindowdef Interface"

        public string Caption
        {
            get
            {
                // Window title comes from the resources.
                return Properties.Resources.HistoryInspector;
            }
        }

        public int ChildHWND
        {
            get
            {
                // Reading Handle creates the control's window handle if it does not exist yet.
                return this.Handle.ToInt32();
            }
        }

        /// <summary>
        /// The window that ArcMap created; the History Inspector tool lists its findings there.
        /// </summary>
        internal static HistoryInspectorForm Instance;

        /// <summary>
        /// ArcMap hands in the application: the window follows the document's active view, draws the picked
        /// change after each draw of that view, and projects shapes into the focus map's spatial reference.
        /// </summary>
        public void OnCreate(object hook)
        {
            // Makes this window reachable through the static Instance.
            Instance = this;
            m_app = (IApplication)hook;
            // Both delegates are stored in fields so the handlers keep a lasting reference; the
            // AfterDraw one is also detached in Dispose.
            m_afterDraw = new IActiveViewEvents_AfterDrawEventHandler(AfterDraw);
            m_AVCDocument = new IDocumentEvents_ActiveViewChangedEventHandler(OnActiveViewChanged);
            ((IDocumentEvents_Event)m_app.Document).ActiveViewChanged += m_AVCDocument;
            // The focus map's spatial reference is read once here and later serves as the target
            // of every projection in SetCorrectSpatRef.
            m_spatRefMap = ((IMxDocument)m_app.Document).FocusMap.SpatialReference;
            // Attaches AfterDraw to the view that is already active, since no ActiveViewChanged
            // event has fired yet.
            OnActiveViewChanged();
        }

        public void OnDestroy()
        {
            // Clears the drawing while the view is still known, then drops all drawing and lookup
            // state.
            this.ClearDrawing();
            m_AVCDocument = null; 
            m_geomCol = null;
            m_elementCol = null;
            m_drawSymCol = null;
            m_treeNodes = null;
            m_nodeGeometries = null;
        }

        public object UserData
        {
            get
            {
                // Returns the control itself as the window's user data.
                return this;
            }
        }
        public int Bitmap
        {
            get
            {
                System.Drawing.Bitmap bitmap = Properties.Resources.IdentifyHistoryTrans16;
                // MakeTransparent without a colour treats the bitmap's lower-left pixel colour as
                // transparent before the GDI handle is returned.
                bitmap.MakeTransparent();
                return bitmap.GetHbitmap().ToInt32();

            }
        }

        #endregion

    }
}
