using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IExtendedPropertyConfiguration.
    /// </summary>
    interface IExtendedPropertyConfiguration
    {
        /// <summary>
        /// This method initializes a proper panel based on the IJTXAuxProperty value
        /// </summary>
        /// <param name="pWorkspace">IWorkspace object, 
        /// use this handler to get necessary information about the property</param>
        /// <param name="pAuxConfig">IJTXAuxContainerConfig object, 
        /// getting the ceonfiguration object ot pick up additional information</param>
        /// <param name="index">index to pass on to panel for later saving aux config</param>
        void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index);
        
        /// <summary>
        /// Clears the panels fields based on type of Property that is selected.
        /// </summary>
        void ClearProperty();
        
        /// <summary>
        /// Updates the auxillary information to the property.
        /// </summary>
        void UpdateAuxProps();
    }
}
