/*
 * Wraps one step type from the configuration database as a node that supplies display text, list
 * columns, an edit dialog, deletion and serialization. Invoke fetches the step type again by name
 * before editing, so the dialog works on the stored copy rather than the one loaded with the
 * folder. After the dialog closes with OK, the wrapped reference and m_copyObject are both
 * switched to that fetched instance and the application redraws the node. Serialize exports
 * whatever m_copyObject holds at that moment.
 */
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Class the handles the display and behavior of database configuration object
    /// of type StepType
    /// </summary>
    internal class StepTypeObject : BaseObject, IStepTypeObject, IJTXConfigObjectPackage
    {
        /// <summary>
        /// Column headers for the list view, read by index in Attributes: 0 name, 1 description, 2
        /// execution type, 3 program, 4 supported platforms; the two lists must stay in the same
        /// order.
        /// </summary>
        internal static string[] FIELD_NAMES = { Properties.Resources.NameColumn, Properties.Resources.DescriptionColumn, 
                                                   Properties.Resources.ExecutionTypeColumn, Properties.Resources.ProgramColumn,
                                                   Properties.Resources.SupportedPlatformsColumn };
        /// <summary>
        /// Type tag stored in m_type and passed to Globals.SerializeObject.
        /// </summary>
        internal static string EXPORT_TYPE = "JTXStepType";
        private IJTXStepType m_StepType;
        private IJTXConfigManagerDatabase m_db;

        public StepTypeObject(IJTXConfigManagerDatabase configManDB, IJTXStepType StepType)
        {
            this.m_StepType = StepType;
            this.m_db = configManDB;
            this.m_copyObject = this.m_StepType;
            this.m_type = EXPORT_TYPE;
            this.m_canCopy = true;
            // The bool array has one flag per toolbar item at the same position: false for the
            // edit and delete commands, true for the other three.
            this.m_contextMenu = new BasicToolbar(
                "Basic Toolbar",
                        new IJTXToolbarItem[] {new EditCommand(), new DeleteCommand(), new SendToMenu(),
                                  new ShareCommand(),  new CloneStepType()},
                        new bool[] { false, false, true, true, true });
            this.m_canDelete = true;
            this.m_icon = Properties.Resources.StepTypes16;
        }

        #region IJTXConfigObject Members
        public override string Text
        {
            get
            { return m_StepType.Name; }
        }

        public override void Invoke()
        {
            IJTXConfiguration config = m_db.Database.ConfigurationManager;
            // A lookup by the held name returns null when no step type with that name is stored
            // any more, which shows an error and leaves the node unchanged.
            IJTXStepType stepType = config.GetStepType(m_StepType.Name);
            if (stepType == null)
            {
                MessageBox.Show(string.Format(Properties.Resources.ItemNotFound, Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            frmStepType pEditForm = new frmStepType(m_db.Database);
            pEditForm.StepType = stepType;
            // DialogResult is read as soon as EditStepType returns, so that call must finish the
            // dialog before returning.
            pEditForm.EditStepType(null);
            if (pEditForm.DialogResult == DialogResult.OK)
            {
                m_StepType = stepType;
                m_copyObject = m_StepType;
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            IJTXConfigurationEdit configEdit = m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletion goes by ID, not by name.
            configEdit.DeleteStepType(m_StepType.ID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                string progCalled = m_StepType.ProgramCalled;
                // A value longer than 38 characters with '{' at index 0 and '}' at index 37 loses
                // that 38-character block for display; e.g. a 50-character value shows only its
                // last 12 characters. A value of exactly 38 characters is shown unchanged.
                if (!string.IsNullOrEmpty(progCalled) && progCalled.Length > 38
                    && progCalled[0] == '{' && progCalled[37] == '}')
                {
                    progCalled = progCalled.Substring(38);
                }

                // Execution type and supported platform are turned into text by JTXUtilities; the
                // platform is read through IJTXStepType2.
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                                new JTXConfigAttribute(FIELD_NAMES[0],m_StepType.Name),
                                new JTXConfigAttribute(FIELD_NAMES[1],m_StepType.Description),
                                new JTXConfigAttribute(FIELD_NAMES[2],ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.ExecutionTypeToString(StepType.ExecutionType)),
                                new JTXConfigAttribute(FIELD_NAMES[3],progCalled),
                                new JTXConfigAttribute(FIELD_NAMES[4],ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.StepTypePlatformToString((this.StepType as IJTXStepType2).SupportedPlatform))});
            }
        }

        #endregion

        #region IStepTypeObject Members

        public IJTXStepType StepType
        {
            get
            {
                return this.m_StepType;
            }
        }

        #endregion

        #region IJTXConfigObjectPackage Members

        public string Serialize(bool bPackageMode)
        {
            return Globals.SerializeObject(m_type, this.m_copyObject, bPackageMode);
        }
        #endregion

        /// <summary>
        /// Releases the wrapped COM step type whatever the disposing flag is, so the object must
        /// not be used after this runs.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // clean up for COM inteorp objects
            if (m_StepType != null)
                Marshal.ReleaseComObject(m_StepType);
        }
    }
}
