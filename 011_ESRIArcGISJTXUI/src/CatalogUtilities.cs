/*
 * Lets the user browse the catalog through a modal single-selection dialog and turns the pick into
 * either a geodataset or a feature layer. Both methods set up the dialog the same way, with the
 * same resource captions, and differ only in the object filter and in how the chosen object is
 * converted. Each method returns null when the dialog is cancelled or when any step throws, and
 * shows the exception message in a message box.
 */
using System;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using System.Windows.Forms;
using ESRI.ArcGIS.Carto;

namespace ESRI.ArcGIS.JTXUI
{
    public static class CatalogUtilities
    {
        /// <summary>
        /// When hasReference is true, a dataset whose extent has a spatial reference named
        /// "unknown" is rejected with a message and null is returned.
        /// </summary>
        public static IGeoDataset SelectGeoDataset(bool hasReference)
        {
            try
            {
                IGeoDataset retreivedDataset = null;
                GxDialog myGxDialog = new GxDialogClass();
                IGxObjectFilter pGxObjectFilter = new GxFilterGeoDatasetsClass();
                myGxDialog.AllowMultiSelect = false;
                myGxDialog.RememberLocation = true;
                myGxDialog.ButtonCaption = Properties.Resources.SelectGeoDatasetOpenButton;
                myGxDialog.Title = Properties.Resources.SelectGeoDatasetDialogTitle;
                myGxDialog.ObjectFilter = pGxObjectFilter;

                IEnumGxObject retrievedEnum;
                // A cancelled dialog returns false, so the method returns the initial null.
                if (myGxDialog.DoModalOpen(0, out retrievedEnum))
                {
                    retrievedEnum.Reset();
                    // Only the first selected object is used, since multi-select is off; if the
                    // opened dataset is not an IGeoDataset, the cast throws and the catch returns
                    // null.
                    retreivedDataset = (IGeoDataset)((IDataset)retrievedEnum.Next().InternalObjectName.Open());
                    IEnvelope extent = retreivedDataset.Extent;
                    // The name test ignores case, so "Unknown" is also rejected.
                    if (hasReference && extent.SpatialReference.Name.Equals("unknown", StringComparison.OrdinalIgnoreCase))
                    {
                        MessageBox.Show(Properties.Resources.UnknownSourceSR);
                        return null;
                    }
                }

                return retreivedDataset;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                return null;
            }
        }

        public static IFeatureLayer SelectLayer()
        {
            try
            {
                IFeatureLayer retreivedLayer = null;
                GxDialog myGxDialog = new GxDialogClass();
                IGxObjectFilter pGxObjectFilter = new GxFilterDatasetsAndLayersClass();
                myGxDialog.AllowMultiSelect = false;
                myGxDialog.RememberLocation = true;
                myGxDialog.ButtonCaption = Properties.Resources.SelectGeoDatasetOpenButton;
                myGxDialog.Title = Properties.Resources.SelectGeoDatasetDialogTitle;
                myGxDialog.ObjectFilter = pGxObjectFilter;

                IEnumGxObject retrievedEnum;
                if (myGxDialog.DoModalOpen(0, out retrievedEnum))
                {
                    retrievedEnum.Reset();
                    IGxObject retrievedObject = retrievedEnum.Next();
                    // A layer pick is cast straight to IFeatureLayer, so a non-feature layer
                    // throws and ends in the catch.
                    if (retrievedObject is IGxLayer)
                        retreivedLayer = (IFeatureLayer)(((IGxLayer)retrievedObject).Layer);
                    else
                    {
                        IDataset retrievedDataset = (IDataset)(retrievedObject.InternalObjectName.Open());
                        // Datasets that are not feature classes leave the result null.
                        if (retrievedDataset is IFeatureClass)
                        {
                            IFeatureClass fc = (IFeatureClass)retrievedDataset;
                            retreivedLayer = new FeatureLayerClass();
                            retreivedLayer.FeatureClass = fc;
                            // The new layer takes the feature class alias as its display name.
                            retreivedLayer.Name = fc.AliasName;
                        }
                    }
                }

                return retreivedLayer;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                return null;
            }
        }
    }
}
