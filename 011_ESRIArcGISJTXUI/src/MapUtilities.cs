/*
 * Static helpers that turn map layers and selections into job IDs and area geometries for the job
 * UI. QueryLayerForPolygon and QueryLayerForGeometry run a layer query, pass point and line shapes
 * through BufferIfNotPolygon, and either return each shape or union them through a geometry bag.
 * BufferIfNotPolygon may show a buffer-distance dialog and hands the chosen distance back through
 * its ref argument, so a query loop asks the user once and reuses that distance for later
 * features. GetSupportedUnits and GetESRIUnit map a spatial reference's unit to esriUnits for that
 * dialog, and CleanInsideRings empties the holes of line buffers. The remaining members set layer
 * selectability, build a polygon from an envelope, check a job area for overlap behind an override
 * prompt, and lighten a color.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Carto;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI  
{
    /// <summary>
    /// Holds no state: every member is static and works only on its arguments and the objects it
    /// creates, so calls need no particular order.
    /// </summary>
    static public class MapUtilities
    {
        /// <summary>
        /// Sets Selectable on each feature layer among the map's layers that match the UID below;
        /// layers that are not feature layers are skipped and left as they are.
        /// </summary>
        public static void SetMapLayersSelectability(IMap ipMap, bool bSelectable)
        {
            UID pUID = new UIDClass();
            pUID.Value = "{40A9E885-5533-11d0-98BE-00805F7CED21}";
            // The true argument asks for a recursive enumeration, so layers nested inside group
            // layers are visited as well.
            IEnumLayer pEnumLyr = ipMap.get_Layers(pUID, true);

            ILayer pLayer = null;
            while ((pLayer = pEnumLyr.Next()) != null)
            {
                if (pLayer is IFeatureLayer)
                {
                    ((pLayer as IFeatureLayer)).Selectable = bSelectable;
                }
            }
        }

        /// <summary>
        /// Reads the job ID column from every row in the selection set. It returns null, not an
        /// empty list, when the cursor has no field of that name, so callers must check for null
        /// before using the result.
        /// </summary>
        public static List<int> QueryJobIDsFromSelection(ISelectionSet ipSelectionSet)
        {
            IQueryFilter pQI = new QueryFilterClass();
            ICursor pFCursor = null;
            IRow pFeature = null;
            string strJobId = ESRI.ArcGIS.JTX.CommonUtilities.Constants.FIELD_JOBID;
            // Limiting SubFields to the job ID column means each fetched row carries only that
            // value.
            pQI.SubFields = strJobId;
            // Passing true requests a recycling cursor, where each NextRow call reuses the same
            // row object; this is why only the field value is kept, never the row itself.
            ipSelectionSet.Search(pQI, true, out pFCursor);

            int iJobId = pFCursor.FindField(strJobId);
            if (iJobId >= 0)
            {
                List<int> pJobList = new List<int>();
                while ((pFeature = pFCursor.NextRow()) != null)
                {
                    object value = pFeature.get_Value(iJobId);
                    // Null values are skipped, so the list can be shorter than the selection.
                    if (value != null)
                        pJobList.Add((int)value);
                }
                return pJobList;
            }

            return null;
        }

        /// <summary>
        /// Builds a closed rectangular ring through the envelope's corners in the order lower-left,
        /// upper-left, upper-right, lower-right and back to lower-left. For an envelope from (0,0)
        /// to (10,5) the vertices are (0,0), (0,5), (10,5), (10,0), (0,0). A null envelope gives
        /// null.
        /// </summary>
        public static IPolygon CreatePolyFromEnv(IEnvelope pEnv)
        {
            if (pEnv == null)
            {
                return null;
            }
            // Type.Missing fills AddPoint's optional before and after arguments, so each vertex is
            // appended at the end of the ring.
            object Missing = Type.Missing;
            PolygonClass pPoly = new PolygonClass();
            IPoint pPoint = new PointClass();

            pPoint.PutCoords(pEnv.XMin, pEnv.YMin);
            pPoly.AddPoint(pPoint, ref Missing, ref Missing);

            pPoint = new PointClass();
            pPoint.PutCoords(pEnv.XMin, pEnv.YMax);
            pPoly.AddPoint(pPoint, ref Missing, ref Missing);

            pPoint = new PointClass();
            pPoint.PutCoords(pEnv.XMax, pEnv.YMax);
            pPoly.AddPoint(pPoint, ref Missing, ref Missing);

            pPoint = new PointClass();
            pPoint.PutCoords(pEnv.XMax, pEnv.YMin);
            pPoly.AddPoint(pPoint, ref Missing, ref Missing);

            //Have to close the polygon by returning to the starting point.
            pPoint = new PointClass();
            pPoint.PutCoords(pEnv.XMin, pEnv.YMin);
            pPoly.AddPoint(pPoint, ref Missing, ref Missing);

            IGeometry pGeom = (IGeometry)pPoly;
            //Polygon takes the spatial reference of the envelope
            pGeom.SpatialReference = pEnv.SpatialReference;
            return pGeom as IPolygon;
        }

        /// <summary>
        /// If the geometry is a point, multipoint or polyline, we'll buffer it automatically. 
        /// The original geometry is returned if no buffering is needed.
        /// The buffer distance is returned in the reference value.
        /// </summary>
        /// <param name="geometry"></param>
        /// <param name="bufferUsed"></param>
        /// <returns></returns>
        public static IGeometry BufferIfNotPolygon(IGeometry geometry, ref double? bufferUsed)
        {
            // Any exception from the buffer, the unit lookups or the dialog is swallowed and
            // returned as null, the same value a cancelled dialog or a zero distance produces, so
            // callers cannot tell these cases apart.
            try
            {
                // Only points, multipoints and polylines are buffered; every other geometry type,
                // polygons included, is returned unchanged.
                if (geometry.GeometryType == esriGeometryType.esriGeometryPolyline ||
                    geometry.GeometryType == esriGeometryType.esriGeometryPoint ||
                    geometry.GeometryType == esriGeometryType.esriGeometryMultipoint)
                    // if buffer was passed in - just use it
                {
                    // A distance already chosen on an earlier call is reused without showing the
                    // dialog. It is already in the geometry's spatial-reference units, so no
                    // conversion is applied.
                    if (bufferUsed != null)
                    {
                        // The cast to IPolygon yields null if the buffer result is not a polygon.
                        IPolygon pPolygin = ((ITopologicalOperator)geometry).Buffer(bufferUsed.Value) as IPolygon;
                        if (geometry.GeometryType == esriGeometryType.esriGeometryPolyline)
                        {
                            // Line buffers have their interior rings emptied before they are
                            // returned.
                            CleanInsideRings(pPolygin);
                        }
                        return pPolygin;
                    }

                    // get map spatial ref
                    ISpatialReference pSpatialRef = geometry.SpatialReference;

                    // create a dictionary of supported units
                    IDictionary<string, esriUnits> fullDictionary = new Dictionary<string, esriUnits>();
                    IUnitConverter converter = new UnitConverter();

                    // need to add in a line so that it won't be null in the case of non projected data
                    esriUnits esriUnit = esriUnits.esriUnknownUnits;
                    // The third argument false gives the singular unit name for this fallback key,
                    // while GetSupportedUnits builds its keys with plural names.
                    string key = converter.EsriUnitsAsString(esriUnit, esriCaseAppearance.esriLowerCase, false);
                    fullDictionary.Add(key , esriUnit);

                    // determine the units of the spatial reference
                    if (pSpatialRef is IGeographicCoordinateSystem)
                    {
                        var csGeo = pSpatialRef as IGeographicCoordinateSystem;
                        // GetESRIUnit gives unknown units for any coordinate unit outside the
                        // supported list. In that case the dialog offers only the coordinate
                        // unit's own name, mapped to unknown units, so no conversion between units
                        // is possible.
                        esriUnit = GetESRIUnit(csGeo.CoordinateUnit);
                        if (esriUnit == esriUnits.esriUnknownUnits)
                        {
                            fullDictionary.Clear();
                            fullDictionary.Add(csGeo.CoordinateUnit.Name, esriUnits.esriUnknownUnits);
                        }
                        else
                        {
                            // add all supported units
                            fullDictionary = GetSupportedUnits();
                        }
                    }
                    else if (pSpatialRef is IProjectedCoordinateSystem)
                    {
                        var cs = pSpatialRef as IProjectedCoordinateSystem;
                        // Same unit handling as the geographic case, applied to the projected
                        // unit.
                        esriUnit = GetESRIUnit(cs.CoordinateUnit);
                        if (esriUnit == esriUnits.esriUnknownUnits)
                        {
                            // can't convert from the non-supported unit for sure
                            fullDictionary.Clear();
                            fullDictionary.Add(cs.CoordinateUnit.Name, esriUnits.esriUnknownUnits);
                        }
                        else
                        {
                            // add all supported units
                            fullDictionary = GetSupportedUnits();
                        }
                    }

                    // The dialog lists the dictionary's keys, and the unit the user picks is
                    // looked up later in the same dictionary, so every selectable entry has a
                    // mapping.
                    frmBufferDistance frm = new frmBufferDistance();
                    frm.Units = new List<string>(fullDictionary.Keys);

                    // select units
                    string unitText = converter.EsriUnitsAsString(esriUnit, esriCaseAppearance.esriLowerCase, true);
                    frm.selectUnit(unitText);

                    // disable Point option for line features
                    if (geometry.GeometryType == esriGeometryType.esriGeometryPolyline)
                    {
                        frm.DisablePoint();
                    }

                    if (frm.ShowDialog() == DialogResult.OK)
                    {
                        // When the dialog's checked option is set, the geometry comes back
                        // unbuffered and bufferUsed stays null. Otherwise the distance must be
                        // positive, and a zero or negative entry returns null.
                        if (frm.BufferDistance > 0 || frm.IsChecked)
                        {
                            IGeometry bufferGeometry = geometry;
                            if (!frm.IsChecked)
                            {
                                // buffer by entered distance
                                esriUnits buffUnit = fullDictionary[frm.SelectedUnit];
                                // Converts the entered distance from the chosen unit to the
                                // spatial reference's unit and writes it back to bufferUsed so
                                // later calls reuse it. For example, 100 feet in a meter-based
                                // projection becomes 30.48 map units.
                                bufferUsed = converter.ConvertUnits(frm.BufferDistance, buffUnit, esriUnit);
                                var pPolygon = ((ITopologicalOperator)geometry).Buffer(bufferUsed.Value) as IPolygon;
                                if (geometry.GeometryType == esriGeometryType.esriGeometryPolyline)
                                {
                                    CleanInsideRings(pPolygon);
                                }
                                bufferGeometry = pPolygon;
                            }
                            return bufferGeometry;
                        }
                        else
                        {
                            // Checked option off and no positive distance entered: nothing is
                            // buffered.
                            return null;
                        }
                    }
                    else
                    {
                        // The dialog was cancelled.
                        return null;
                    }
                }
                else
                {
                    return geometry;
                }
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Returns eleven units, from inches to decimal degrees, keyed by their lower-case plural
        /// names. BufferIfNotPolygon shows these keys in its dialog and maps the user's choice back
        /// to esriUnits through them.
        /// </summary>
        public static IDictionary<string, esriUnits> GetSupportedUnits()
        {
            var converter = new UnitConverter();

            List<esriUnits> supportedUnits = new List<esriUnits>();
            supportedUnits.Add(esriUnits.esriInches);
            supportedUnits.Add(esriUnits.esriFeet);
            supportedUnits.Add(esriUnits.esriYards);
            supportedUnits.Add(esriUnits.esriMiles);
            supportedUnits.Add(esriUnits.esriNauticalMiles);
            supportedUnits.Add(esriUnits.esriMillimeters);
            supportedUnits.Add(esriUnits.esriCentimeters);
            supportedUnits.Add(esriUnits.esriDecimeters);
            supportedUnits.Add(esriUnits.esriMeters);
            supportedUnits.Add(esriUnits.esriKilometers);
            supportedUnits.Add(esriUnits.esriDecimalDegrees);

            IDictionary<string, esriUnits> fullDictionary = new Dictionary<string, esriUnits>();
            foreach (esriUnits unit in supportedUnits)
            {
                string key = converter.EsriUnitsAsString(unit, esriCaseAppearance.esriLowerCase, true);
                // Add throws if two units ever produce the same name string.
                fullDictionary.Add(key, unit);
            }

            return fullDictionary;
        }

        /// <summary>
        /// Maps a coordinate unit to esriUnits. Two unit names are special-cased first; after that
        /// the name is compared, ignoring case, with the singular name of each supported unit.
        /// Anything unmatched gives esriUnknownUnits, which makes BufferIfNotPolygon offer no
        /// conversions.
        /// </summary>
        private static esriUnits GetESRIUnit(IUnit unit)
        {
            // maps the "US Feet" to feet
            if (unit.Name == "Foot_US")
            {
                return esriUnits.esriFeet;
            }

            // maps degrees to decimal degrees
            if (unit.Name == "Degree")
            {
                return esriUnits.esriDecimalDegrees;
            }

            var converter = new UnitConverter();
            foreach (var unitInList in GetSupportedUnits().Values)
            {
                // The false argument compares against singular names, while the dictionary keys
                // themselves are plural.
                if (converter.EsriUnitsAsString(unitInList, esriCaseAppearance.esriLowerCase, false).Equals(unit.Name, StringComparison.InvariantCultureIgnoreCase))
                {
                    return unitInList;
                }
            }

            return esriUnits.esriUnknownUnits;
        }

        /// <summary>
        /// This method queries a layer using a passed in query filter.  If the layer returns features, a union of all the 
        /// feature shapes is obtained and returned (as a polygon).
        /// </summary>
        /// <param name="pFeatLayer">IFeatureLayer to query against</param>
        /// <param name="pFilter">IQueryFilter to pass to query</param>
        /// <returns>IPolygon union of all feature shapes - or null if no features</returns>
        public static List<IPolygon> QueryLayerForPolygon(IFeatureLayer pFeatLayer, IQueryFilter pFilter, bool bUnion)
        {
            // Returns null when the query finds nothing, and also on any exception after its
            // message is shown. Otherwise it returns a list holding one polygon per feature, or a
            // single union when bUnion is set. The branch taken follows the layer's shape type,
            // and other shape types yield an empty list.
            try
            {
                List<IPolygon> pPolygonObj = new List<IPolygon>();
                IQueryFilter pQI = pFilter;
                IFeatureCursor pFeatCur = null;
                // Layers that have a display relationship class are searched with
                // SearchDisplayFeatures instead of the plain layer Search. One specific COM error
                // code is rethrown with the QualifyFieldname resource message, and any other COM
                // error propagates unchanged.
                if (pFeatLayer is IDisplayRelationshipClass && pFeatLayer is IGeoFeatureLayer && ((IDisplayRelationshipClass)pFeatLayer).RelationshipClass != null)
                {
                    try
                    {
                        pFeatCur = ((IGeoFeatureLayer)pFeatLayer).SearchDisplayFeatures(pQI, false);
                    }
                    catch (COMException comExc)
                    {
                        if (comExc.ErrorCode == -2147216072)
                        {
                            throw new Exception(Resources.QualifyFieldname);
                        }
                        else
                        {
                            throw;
                        }
                    }                    
                }
                else
                {
                    pFeatCur = pFeatLayer.Search(pQI, false);
                }

                IFeature pFeat = pFeatCur.NextFeature();

                // An empty result returns null, not an empty list.
                if (pFeat == null)
                {
                    return null;
                }
                IPolygon pNewPoly = null;
                IGeometryCollection pGeoBag = new GeometryBagClass();
                IGeometryBag pGeoBag1 = (IGeometryBag)pGeoBag;
                Object missing = Type.Missing;

                // Polygon layers use ShapeCopy, so the union and any later changes never touch the
                // stored feature shapes.
                if (pFeatLayer.FeatureClass.ShapeType == esriGeometryType.esriGeometryPolygon)
                {
                    while (pFeat != null)
                    {
                        // The bag takes the first feature's spatial reference, so ConstructUnion
                        // works in that system.
                        if (pGeoBag1.SpatialReference == null)
                        {
                            pGeoBag1.SpatialReference = pFeat.Shape.SpatialReference;
                        }

                        IPolygon pPoly = (IPolygon)pFeat.ShapeCopy;

                        if (bUnion)
                        {
                            // Keeping the first polygon means a single-feature query is returned
                            // as it is, without running a union.
                            if (pNewPoly == null)
                            {
                                pNewPoly = pPoly;
                            }

                            pGeoBag.AddGeometry((IGeometry)pPoly, ref missing, ref missing);
                        }
                        else
                        {
                            pPolygonObj.Add(pPoly);
                        }

                        pFeat = pFeatCur.NextFeature();
                    }
                    if (bUnion)
                    {
                        // ConstructUnion runs only when the bag holds two or more polygons; with
                        // one, the first polygon kept above is returned.
                        if (pGeoBag.GeometryCount > 1)
                        {
                            IEnumGeometry pEnumGeo = (IEnumGeometry)pGeoBag;
                            pNewPoly = new PolygonClass();

                            //construct union of polygons
                            ((ITopologicalOperator)pNewPoly).ConstructUnion(pEnumGeo);
                        }
                        pPolygonObj.Add(pNewPoly);
                    }
                }
                else if (pFeatLayer.FeatureClass.ShapeType == esriGeometryType.esriGeometryPoint)
                {
                    // bufferUsed starts as null, so the first point opens the buffer dialog, and
                    // every later point reuses the distance chosen there.
                    double? bufferUsed = null;
                    pNewPoly = null;

                    while (pFeat != null)
                    {
                        if (pGeoBag1.SpatialReference == null)
                        {
                            pGeoBag1.SpatialReference = pFeat.Shape.SpatialReference;
                        }

                        IPolygon pPoly = BufferIfNotPolygon(pFeat.Shape, ref bufferUsed) as IPolygon;

                        // query layer will need a buffer if one wasn't defined
                        if ((pFeat.Shape.GeometryType == esriGeometryType.esriGeometryPoint ||
                            pFeat.Shape.GeometryType == esriGeometryType.esriGeometryPolyline) &&
                            bufferUsed == null)
                        {
                            // With no distance chosen (dialog cancelled, zero entered, or the
                            // checked option set), the loop stops. Only what was gathered so far
                            // is returned, which is an empty list if this happens on the first
                            // feature.
                            break;
                        }

                        // The first polygon is simplified again on each pass before the next
                        // buffer is added to the bag.
                        if (pNewPoly != null)
                        {
                            // need to simplify newpoly as parts could be duplicated or disjoint
                            ((ITopologicalOperator)pNewPoly).Simplify();
                        }

                        if (bUnion)
                        {
                            if (pNewPoly == null)
                            {
                                pNewPoly = pPoly;
                                ((ITopologicalOperator)pNewPoly).Simplify();
                            }

                            pGeoBag.AddGeometry((IGeometry)pPoly, ref missing, ref missing);
                        }
                        else
                        {
                            pPolygonObj.Add(pPoly);
                        }

                        pFeat = pFeatCur.NextFeature();
                    }
                    if (bUnion)
                    {
                        if (pGeoBag.GeometryCount > 1)
                        {
                            IEnumGeometry pEnumGeo = (IEnumGeometry)pGeoBag;
                            pNewPoly = new PolygonClass();

                            //construct union of polygons
                            ((ITopologicalOperator)pNewPoly).ConstructUnion(pEnumGeo);
                        }
                        // The null check covers a loop that stopped on its first feature, leaving
                        // the list empty.
                        if (pNewPoly != null)
                        {
                            pPolygonObj.Add(pNewPoly);
                        }
                    }
                }
                else if (pFeatLayer.FeatureClass.ShapeType == esriGeometryType.esriGeometryPolyline)
                {
                    // Polyline layers follow the same ask-once buffer pattern as point layers.
                    pNewPoly = null;
                    double? bufferUsed = null;
                    while (pFeat != null)
                    {
                        if (pGeoBag1.SpatialReference == null)
                        {
                            pGeoBag1.SpatialReference = pFeat.Shape.SpatialReference;
                        }
                        IPolygon pPoly = BufferIfNotPolygon(pFeat.Shape, ref bufferUsed) as IPolygon;

                        // if user chooses to cancel out of the buffer for points and polylines
                        if ((pFeat.Shape.GeometryType == esriGeometryType.esriGeometryPoint ||
                            pFeat.Shape.GeometryType == esriGeometryType.esriGeometryPolyline) &&
                            bufferUsed == null)
                        {
                            break;
                        }

                        if (bUnion)
                        {
                            if (pNewPoly == null)
                            {
                                pNewPoly = pPoly;
                            }

                            pGeoBag.AddGeometry((IGeometry)pPoly, ref missing, ref missing);
                        }
                        else if (pPoly != null)
                        {
                            // Interior rings are emptied here even though BufferIfNotPolygon has
                            // already cleaned polyline buffers.
                            CleanInsideRings(pPoly);
                            pPolygonObj.Add(pPoly);
                        }

                        pFeat = pFeatCur.NextFeature();
                    }
                    if (bUnion)
                    {
                        if (pGeoBag.GeometryCount > 1)
                        {
                            IEnumGeometry pEnumGeo = (IEnumGeometry)pGeoBag;
                            pNewPoly = new PolygonClass();

                            //construct union of polygons
                            ((ITopologicalOperator)pNewPoly).ConstructUnion(pEnumGeo);
                        }
                        if (pNewPoly != null)
                        {
                            // Overlapping line buffers can enclose new holes when they are
                            // unioned, so the rings of the combined polygon are emptied as well.
                            CleanInsideRings(pNewPoly);
                            pPolygonObj.Add(pNewPoly);
                        }
                    }
                }

                return pPolygonObj;
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.Message);
                return null;
            }

        }

        // Clean out any invisible interior rings (holes)
        static private void CleanInsideRings(IPolygon pPolygon)
        {
            // Walks each exterior ring through IPolygon4 and sets each of its interior rings to
            // empty in place; the polygon is not simplified afterwards. On an error the message is
            // shown and the rings emptied up to that point stay emptied.
            try
            {
                IPolygon4 pPolygon4 = (IPolygon4)pPolygon;
                IGeometryCollection pRingGeomColl = (IGeometryCollection)pPolygon4.ExteriorRingBag;
                for (int i = 0; i < pPolygon4.ExteriorRingCount; i++)
                {
                    IRing pRing = (IRing)pRingGeomColl.get_Geometry(i);
                    int iInteriorRberCount = pPolygon4.get_InteriorRingCount(pRing);
                    IGeometryCollection pIntRingGeomColl = (IGeometryCollection)pPolygon4.get_InteriorRingBag(pRing);
                    for (int x = 0; x < iInteriorRberCount; x++)
                    {
                        IRing pIntRing = (IRing)pIntRingGeomColl.get_Geometry(x);
                        pIntRing.SetEmpty();
                    }
                }
            }
            catch (System.Exception exc)
            {
                MessageBox.Show(exc.Message);
            }
        }

        /// <summary>
        /// This method queries a layer using a passed in query filter.  If the layer returns features, a union of all the 
        /// feature shapes is obtained and returned (as a geometry).
        /// </summary>
        /// <param name="pFeatLayer">IFeatureLayer to query against</param>
        /// <param name="pFilter">IQueryFilter to pass to query</param>
        /// <returns>List of Geometries</returns>
        public static List<IGeometry> QueryLayerForGeometry(IFeatureLayer pFeatLayer, IQueryFilter pFilter, bool bUnion)
        {
            // Works like QueryLayerForPolygon but keeps whatever geometry type results: polygons
            // pass through, points and lines are offered the buffer dialog, and single points
            // become one-point multipoints. Returns null when nothing matches or on an exception,
            // after showing the message.
            try
            {
                List<IGeometry> pGeoColl = new List<IGeometry>();
                IQueryFilter pQI = pFilter;
                IFeatureCursor pFeatCur = null;
                // Same search choice and COM error handling as in QueryLayerForPolygon.
                if (pFeatLayer is IDisplayRelationshipClass && pFeatLayer is IGeoFeatureLayer && ((IDisplayRelationshipClass)pFeatLayer).RelationshipClass != null)
                {
                    try
                    {
                        pFeatCur = ((IGeoFeatureLayer)pFeatLayer).SearchDisplayFeatures(pQI, false);
                    }
                    catch (COMException comExc)
                    {
                        if (comExc.ErrorCode == -2147216072)
                        {
                            throw new Exception(Resources.QualifyFieldname);
                        }
                        else
                        {
                            throw;
                        }
                    }
                }
                else
                {
                    pFeatCur = pFeatLayer.Search(pQI, false);
                }

                IFeature pFeat = pFeatCur.NextFeature();

                if (pFeat == null)
                {
                    return null;
                }

                // The layer's shape type, or a polygon first result, decides what kind of geometry
                // the union is built into.
                esriGeometryType geoType = pFeatLayer.FeatureClass.ShapeType;

                IGeometry pNewGeo = null;
                IGeometryCollection pGeoBag = new GeometryBagClass();
                IGeometryBag pGeoBag1 = (IGeometryBag)pGeoBag;
                object missing = Type.Missing;
                double? bufferUsed = null;
                // evenBuffer is set once a multipoint result appears, meaning the shape came back
                // unbuffered. From then on shapes are copied directly, and the dialog, which would
                // otherwise reopen because bufferUsed stays null, is not shown again.
                bool evenBuffer = false;
                while (pFeat != null)
                {
                    if (pGeoBag1.SpatialReference == null)
                    {
                        pGeoBag1.SpatialReference = pFeat.Shape.SpatialReference;
                    }

                    IGeometry pGeo;
                    if (evenBuffer)
                    {
                        pGeo = pFeat.ShapeCopy;
                    }
                    else
                    {
                        pGeo = BufferIfNotPolygon(pFeat.ShapeCopy, ref bufferUsed);
                    }

                    // A null result drops only that feature and the loop continues. Because
                    // bufferUsed is still null in that case, the next point or line reopens the
                    // dialog.
                    if (pGeo != null)
                    {
                        if (pGeo.GeometryType == esriGeometryType.esriGeometryPoint)
                        {
                            // need to make this object a multipoint (so it's not duplicated in the result)
                            MultipointClass newMpt = new MultipointClass();
                            newMpt.AddPoint((IPoint)pGeo, ref missing, ref missing);
                            pGeo = (IGeometry)newMpt;
                        }

                        // A multipoint here is a point or multipoint shape that was not buffered,
                        // since a buffer always yields a polygon.
                        if (pGeo.GeometryType == esriGeometryType.esriGeometryMultipoint)
                        {
                            evenBuffer = true;
                        }

                        if (bUnion)
                        {
                            if (pNewGeo == null)
                            {
                                pNewGeo = pGeo;
                            }
                            pGeoBag.AddGeometry(pGeo, ref missing, ref missing);
                        }
                        else
                        {
                            pGeoColl.Add(pGeo);
                        }
                    }

                    pFeat = pFeatCur.NextFeature();
                }
                if (bUnion)
                {
                    // With two or more geometries, the union is built into a new polygon when the
                    // layer or the first result is polygonal, and into a new multipoint for point
                    // and multipoint layers. Otherwise it is built into the first geometry itself.
                    if (pGeoBag.GeometryCount > 1)
                    {
                        IEnumGeometry pEnumGeo = (IEnumGeometry)pGeoBag;

                        if (geoType == esriGeometryType.esriGeometryPolygon ||
                            pNewGeo.GeometryType == esriGeometryType.esriGeometryPolygon)
                        {
                            pNewGeo = new PolygonClass();
                        }
                        else if (geoType == esriGeometryType.esriGeometryMultipoint || 
                            geoType == esriGeometryType.esriGeometryPoint)
                        {
                            pNewGeo = new MultipointClass();
                        }

                        //construct union of geometries
                        ((ITopologicalOperator)pNewGeo).ConstructUnion(pEnumGeo);
                    }
                    // If every feature produced null, the bag is empty and the list holds a single
                    // null entry.
                    pGeoColl.Add(pNewGeo);
                }

                return pGeoColl;
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.Message);
                return null;
            }

        }

        /// <summary>
        /// Returns true when the job area should not be saved. That happens when the job-area
        /// utility reports an overlap and either the current user lacks the override privilege or
        /// answers anything but Yes to the warning. It returns false when there is no overlap or
        /// the user confirms with Yes.
        /// </summary>
        public static bool DoesAOIOverlap(IJTXDatabase ipDatabase, int jobTypeID, int jobID, IFeatureClass ipLOIFeatureClass, IGeometry ipLOI, aoiOverlapType eOverlapType)
        {
            string strPlural;

            //---NOTE: If the feature class contains new features for an existing job, then we cannot
            //         check to see if it "overlaps itself"
            if ((new JTXUtilityClass() as IJTXLOIUtilities).DoesLOIOverlap(ipDatabase, ipLOI, jobTypeID, jobID, out strPlural))
            {
                if (ConfigurationCache.CurrentUserHasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_AOI_OVERLAP_OVERRIDE))
                {
                    // Only Yes counts as an override, so No or closing the box both block the
                    // save.
                    return (DialogResult.Yes != System.Windows.Forms.MessageBox.Show(Resources.LOIOverlapWarning, Resources.LOIOverlapCaption,
                        System.Windows.Forms.MessageBoxButtons.YesNo,
                        System.Windows.Forms.MessageBoxIcon.Warning));
                }
                else
                {
                    return true; // don't save
                }
            }
            return false;
        }

        /// <summary>
        /// Lightens an RGB color by adding half the distance from the channel average up to 255 to
        /// every channel, capping each at 255, and returns a new color. Any color that is not
        /// IRgbColor is returned unchanged.
        /// </summary>
        public static IColor FadeColor(IColor color)
        {
            IRgbColor rgbColor = color as IRgbColor;
            if (rgbColor == null)
                return color;

            int r = rgbColor.Red;
            int g = rgbColor.Green;
            int b = rgbColor.Blue;

            // Integer division truncates. For (100, 50, 0) the average is 50 and fade is 102,
            // giving (202, 152, 102); pure white gives a fade of 0 and stays white.
            int avg = (r + g + b) / 3;
            int fade = (255 - avg) / 2;
            r = Math.Min(255, r + fade);
            g = Math.Min(255, g + fade);
            b = Math.Min(255, b + fade);            

            RgbColorClass clr = new RgbColorClass(); 
            clr.Red = r;
            clr.Green = g;
            clr.Blue = b;
            return clr;
        }
    }
}
