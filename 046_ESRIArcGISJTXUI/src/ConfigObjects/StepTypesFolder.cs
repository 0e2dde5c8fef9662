using ESRI.ArcGIS.JTX;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Object that represents the configuration folder in JTX enabled geodatabase
    /// </summary>
    internal class StepTypesFolder : BaseFolder
    {

        #region constructor
        /// <summary>
        /// Field names and child type are set before loading so the folder describes its children
        /// in the same way as each StepTypeObject.
        /// </summary>
        public StepTypesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = StepTypeObject.EXPORT_TYPE;
            m_childFieldNames = StepTypeObject.FIELD_NAMES;
            LoadStepTypes();
            m_text = Properties.Resources.StepTypesFolder;
            m_icon = Properties.Resources.StepTypesFolder16;
        }

        /// <summary>
        /// Load and add StepTypes from the database
        /// </summary>
        private void LoadStepTypes()
        {
            // empty any existing children
            ClearChildren();

            // obtain a reference to the configuration component
            IJTXConfiguration config = g.Database.ConfigurationManager;

            // The set is indexed from 0 to Count - 1; an empty set adds no children.
            IJTXStepTypeSet pStepTypeSet = config.StepTypes;
            for (int i = 0; i < pStepTypeSet.Count; i++)
            {
                IJTXStepType pStepType = pStepTypeSet[i];
                m_children.Add(new StepTypeObject(g, pStepType));
            }
        }
        #endregion

        #region IJTXConfigObject Members

        /// <summary>
        /// Refresh rebuilds the whole child list from the database rather than updating items in
        /// place.
        /// </summary>
        public override void Refresh()
        {
            LoadStepTypes();
        }
        #endregion
    }
}
