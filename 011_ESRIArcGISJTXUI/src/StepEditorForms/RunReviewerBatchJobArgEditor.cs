/*
 * Edits the argument list of a workflow step that runs a Reviewer batch job. ShowDialog takes the
 * step's current arguments, fills the form from them, shows it modally and returns the list that
 * btnOK_Click built. The form has five collapsible sections: batch data workspace, results
 * workspace, session name, area validation and created by. Clicking a section's picture box opens
 * or closes it through ExpandCollapse and a timer, and RePositionControls restacks everything
 * below it. Radio button and combo box handlers keep the workspace, connection and version
 * controls in step, and several of them open the .rbj file to decide whether the
 * changed-features-only box may be used. Argument names all come from m_expectedArgs, and the
 * connection and version lists come from the JTX connection for m_ipDatabase's alias.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.DataSourcesGDB;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.ReviewerEngine;
using ESRI.ArcGIS.JTXUI.JTXShared.Properties;

namespace ESRI.ArcGIS.JTXUI.StepEditorForms
{
    [Guid("371267CC-D412-4B92-B00A-DF2DE2379A66")]
    [ClassInterface(ClassInterfaceType.None)]
    public partial class RunReviewerBatchJobArgEditor : System.Windows.Forms.Form
    {
        #region Private Members

        /// <summary>
        /// Output list rebuilt by btnOK_Click. It is emptied, then entries are appended in a fixed
        /// order: batch job path, override flag, batch data source and version, area validation,
        /// changed-only flag, session name, results workspace and version, created by. ShowDialog
        /// copies it into argsOut after the dialog closes, whatever the DialogResult.
        /// </summary>
        List<object> m_Arguments = new List<object>();
        /// <summary>
        /// Database passed to the constructor, viewed as IJTXDatabase2. It supplies the alias used
        /// to look up data workspace connections, opens data workspaces and is handed to the token
        /// picker helpers. Callers must pass an object that implements this interface, because the
        /// as cast gives null otherwise and later calls read the field without a check.
        /// </summary>
        IJTXDatabase2 m_ipDatabase;
        /// <summary>
        /// Direction flags for the collapsible sections, one per group number 1 to 5 in the order
        /// declared here: batch data, results workspace, area validation, session, created by. Each
        /// flag is set from ExpandCollapse's return value on a click. expandCollapseTime_Tick reads
        /// the flag on every tick until the animation stops.
        /// </summary>
        private bool m_bExpand;
        private bool m_bExpandRevWS;
        private bool m_bExpandRevAV;
        private bool m_bExpandRevSession;
        private bool m_bExpandCreatedBy;
        /// <summary>
        /// Section that the timer is animating: 1 batch data workspace, 2 results workspace, 3 area
        /// validation, 4 session, 5 created by. It stays 0 until the first click. Setting it again
        /// on another click makes the following ticks work on that section.
        /// </summary>
        private int m_intGrpNumber;
        /// <summary>
        /// Full open heights in pixels. ExecuteExpandCollapseTimer uses each one as the target and,
        /// halved, as the step size, and ShowDialog writes the same values again before every
        /// showing. Any new value should be even. With an odd height such as 101 the step is 50, so
        /// opening goes 0, 50, 100, 150 and stops 49 pixels past the target, and closing then goes
        /// 150, 100, 50, 0.
        /// </summary>
        int m_intGrpRevDataWorkspaceHeight = 264;
        int m_intGrpRevWorkspaceHeight = 242;
        int m_intGrpAreaValidationHeight = 100;
        int m_intGrpRevSessionHeight = 50;
        int m_intGrpCreatedByHeight = 50;

        /// <summary>
        /// Default texts for the created-by and session name boxes, used when argsIn has no
        /// ResultsCreatedBy or RevSessionName. The bracketed token goes into the box as literal
        /// text.
        /// </summary>
        private const string m_strJobAssignedToken = "[JOB:ASSIGNED_TO]";
        private const string m_strJobIDToken = "[JOB:ID]";

        /// <summary>
        /// Maps each Args member to the argument name used both when ShowDialog reads argsIn and
        /// when btnOK_Click writes m_Arguments, so the two sides agree. If a string here is
        /// renamed, argument arrays written with the old name are no longer recognised when the
        /// editor is reopened.
        /// </summary>
        Dictionary<RunReviewerBatchJobArgEditor.Args, string> m_expectedArgs = new Dictionary<RunReviewerBatchJobArgEditor.Args, string>
        {
            {Args.BatchJobPath, "BatchJobPath"},
            {Args.SameAsJobDW, "SameAsJobDW"},
            {Args.BatchJobInWMXDW, "BatchJobInWMXDW"},
            {Args.BatchJobDataInPersonalFile, "BatchJobDataInPersonalFile"},
            {Args.BatchJobDataVersion, "BatchJobDataVersion"},
            {Args.AreaValidation, "AreaValidation"},
            {Args.ChangedFeaturesOnly, "ChangedFeaturesOnly"},

            //For RevSessionName
            {Args.RevSessionName, "RevSessionName"},

            //For RevWorkspace
            {Args.RevIsSameAsJobDW, "RevIsSameAsJobDW"},
            {Args.RevInWMXDW, "RevInWMXDW"},
            {Args.RevInPersonalFile, "RevInPersonalFile"},
            {Args.RevWSVersion, "RevWSVersion"},
            // For BatchData Override
            {Args.OverrideBatchDataWS, "OverrideBatchDataWS"},

            // For Created By
            {Args.ResultsCreatedBy, "ResultsCreatedBy"}
        };

        /// <summary>
        /// Keys for m_expectedArgs. In this code the members serve only as dictionary keys, so
        /// their numeric values are never written out.
        /// </summary>
        public enum Args : int
        {
            /// <summary>
            /// Path of the .rbj file, the one argument that must be present for OK to succeed.
            /// ShowDialog reads it with GetArgValue rather than StepUtilities.GetArgument.
            /// </summary>
            BatchJobPath,

            /// <summary>
            /// Three exclusive sources for the batch data workspace, matching rbSameAsJobWS,
            /// rbWMXDWC and rbPersonalFile. ShowDialog tests them in this order and applies only
            /// the first one present. BatchJobDataVersion goes with the first two only.
            /// </summary>
            SameAsJobDW,
            BatchJobInWMXDW,
            BatchJobDataInPersonalFile,
            BatchJobDataVersion,

            /// <summary>
            /// AreaValidation carries FullDB or AOI, taken from rbFull or rbAOI.
            /// ChangedFeaturesOnly is a flag that is written only while chkChangedOnly is checked.
            /// </summary>
            AreaValidation,
            ChangedFeaturesOnly,

            //For RevSessionName
            RevSessionName,

            //For RevWorkspace
            RevIsSameAsJobDW,
            /// <summary>
            /// RevInWMXDW carries a data workspace connection name and RevInPersonalFile a path.
            /// With RevIsSameAsJobDW they form the three exclusive choices for the results
            /// workspace, and RevWSVersion goes with the first two.
            /// </summary>
            RevInWMXDW,
            RevInPersonalFile,
            RevWSVersion,

            //Override the use of BatchData WS on the Rbj or the one defined on the Job
            OverrideBatchDataWS,

            // For Created By
            ResultsCreatedBy
        }

        #endregion

        /// <summary>
        /// Builds the controls, links each token picker picture box to its text box through Tag,
        /// hides the pickers and keeps the database for every later lookup.
        /// </summary>
        public RunReviewerBatchJobArgEditor(IJTXDatabase database)
        {
            // Must run first: the picture boxes and text boxes used below are created inside
            // InitializeComponent, which also sets each picker's Tag to an empty string that the
            // next lines replace.
            InitializeComponent();

            // Each picker's Tag holds the text box it serves. The click handlers pass the picker
            // itself to RevUtilities.ShowTokenPickerImageClick, so Tag is how that text box can be
            // reached from the picker.
            this.rbjTokenPickerGDB.Tag = this.txtRbjFile;
            this.rbjWorkspaceTokenPickerGDB.Tag = this.txtPersonalFile;
            this.revWorkspaceTokenPickerGDB.Tag = this.txtPersonalFileForRev;
            this.sessionNameTokenPickerGDB.Tag = this.txtRevSessionName;
            this.createdByTokenPickerGDB.Tag = this.txtCreatedBy;

            // Hide the Token Picker Buttons
            this.rbjTokenPickerGDB.Visible = false;
            // The Enter and Leave handlers of each text box toggle its picker, so after this a
            // picker is visible only while its box has focus.
            this.rbjWorkspaceTokenPickerGDB.Visible = false;
            this.revWorkspaceTokenPickerGDB.Visible = false;
            this.sessionNameTokenPickerGDB.Visible = false;
            this.createdByTokenPickerGDB.Visible = false;

            m_ipDatabase = database as IJTXDatabase2;
        }

        #region Public ShowDialog method
        /// <summary>
        /// Resets the form to its defaults, fills it from argsIn, shows it modally and returns the
        /// result. Missing arguments fall back to the defaults. For an empty argsIn the batch data
        /// override ends up off, because the missing OverrideBatchDataWS clears it, and same-as-job
        /// is chosen for both workspaces. Area validation becomes AOI, the session name [JOB:ID]
        /// and created by [JOB:ASSIGNED_TO].
        /// </summary>
        public DialogResult ShowDialog(object[] argsIn, out object[] argsOut)
        {
            //Default : Collapse Revision Data Workspace Group Box
            BatchDataPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            // Each section starts collapsed. Its open height is restored and the group's height
            // set to 0, and its picture box gets the e1 image that UpdateExpandCollapsePicture
            // uses for a collapsed group.
            this.m_intGrpRevDataWorkspaceHeight = 264;
            this.grpRevDataWorkspace.Height = 0;

            //Default : Collapse Revision Workspace Group Box
            RevWSPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            this.m_intGrpRevWorkspaceHeight = 242;
            this.grpRevWorkspace.Height = 0;

            //Default : Collapse Area Validation Group Box
            AreaValidationPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            this.m_intGrpAreaValidationHeight = 100;
            this.grpArea.Height = 0;

            //Default : Collapse Revision Session Group Box
            RevSessionPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            this.m_intGrpRevSessionHeight = 50;
            this.grpSession.Height = 0;

            //Default : Collapse Created By Group Box
            CreatedByPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            m_intGrpCreatedByHeight = 50;
            this.grpCreatedBy.Height = 0;

            // With every group at height 0, this stacks the section headers directly under one
            // another. The same method runs again whenever an animation ends.
            RePositionControls();

            //Defaults
            chkBatchData.Checked = true;
            // Setting Checked raises CheckedChanged when the value changes, so these defaults also
            // run the handlers. chkBatchData_CheckedChanged enables the batch data options. The
            // two same-as-job handlers fill the job version boxes with the two version tokens and
            // select the first. The argument checks below may then change all of this.
            rbFull.Checked = true; //Area Validation
            rbSameAsJobWS.Checked = true;
            rbSameAsJobWSForRev.Checked = true;

            // The connection lists must be filled before argsIn is read, because the WMX branches
            // below select a stored connection name only if it is already an item. Index 0 of each
            // list is the Resources.CmbSelectDataWS entry, which the rest of the form treats as no
            // connection chosen.
            PopulateDataWorkspaceLists(cmbWMXDWC);
            PopulateDataWorkspaceLists(cmbWMXDCForRev);

            string sArgValue;

            // GetArgValue matches by substring and strips the /BatchJobPath: prefix and the
            // quotes. Every other argument is read with StepUtilities.GetArgument instead.
            if (GetArgValue(ref argsIn, m_expectedArgs[Args.BatchJobPath], out sArgValue))
            {
                this.txtRbjFile.Text = sArgValue;
            }

            //BatchData
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.OverrideBatchDataWS], true, out sArgValue))
            {
                // A change here raises chkBatchData_CheckedChanged. Unchecking makes that handler
                // check rbSameAsJobWS and disable the batch data radio buttons. The source
                // branches below then set the individual controls from the stored source.
                chkBatchData.Checked = true;
            }
            else
            {
                chkBatchData.Checked = false;
            }

            // Only one batch data source is applied. The else-if chain takes SameAsJobDW first,
            // then BatchJobInWMXDW, then BatchJobDataInPersonalFile. If none is present, the state
            // left by the defaults and by chkBatchData's handler stands.
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.SameAsJobDW], true, out sArgValue))
            {
                rbSameAsJobWS.Checked = true;
                chkChangedOnly.Enabled = true;                   
                rbPersonalFile.Checked = false;
                cmbWMXDWC.Enabled = false;
                // The connection box is reset to its placeholder while disabled, so
                // cmbWMXDWC_SelectedIndexChanged skips its version lookup.
                if (cmbWMXDWC.Items.Count > 0)
                    cmbWMXDWC.Text = cmbWMXDWC.Items[0].ToString();

                txtPersonalFile.Text = "";
                txtPersonalFile.Enabled = false;

                cmbJobDataRbjWorkspaceVersion.Enabled = true;
                // Clearing drops the selection made by rbSameAsJobWS_CheckedChanged. Unless the
                // stored BatchJobDataVersion equals one of the two tokens, the box is left empty
                // and btnOK_Click asks for a version.
                cmbJobDataRbjWorkspaceVersion.Items.Clear();
                cmbJobDataRbjWorkspaceVersion.Items.Add(Resources.JobVersionToken);
                cmbJobDataRbjWorkspaceVersion.Items.Add(Resources.JOBParentVersionToken);

                if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.BatchJobDataVersion], false, out sArgValue))
                {
                    if (cmbJobDataRbjWorkspaceVersion.Items.Contains(sArgValue))
                        cmbJobDataRbjWorkspaceVersion.Text = sArgValue;
                }
                cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                cmbWMXConnRbjWorkspaceVersion.Enabled = false;
            }
            else if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.BatchJobInWMXDW], true, out sArgValue))
            {
                rbWMXDWC.Checked = true;
                cmbWMXDWC.Enabled = true;
                // The box is enabled just above, so selecting the stored name raises
                // cmbWMXDWC_SelectedIndexChanged, which loads that connection's versions. The next
                // lines clear the list and load it again from the same name. The stored
                // BatchJobDataVersion is then selected only if it is still listed; otherwise the
                // first version that PopulateVersions chose stays selected.
                if (cmbWMXDWC.Items.Contains(sArgValue))
                    cmbWMXDWC.Text = sArgValue;
                txtPersonalFile.Text = "";
                txtPersonalFile.Enabled = false;

                cmbJobDataRbjWorkspaceVersion.Items.Clear();
                cmbJobDataRbjWorkspaceVersion.Enabled = false;

                cmbWMXConnRbjWorkspaceVersion.Enabled = true;
                cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                // sArgValue still holds the connection name here; the BatchJobDataVersion lookup
                // on the next line overwrites it. If no configured data workspace has this name,
                // PopulateVersions leaves the list empty.
                PopulateVersions(sArgValue, cmbWMXConnRbjWorkspaceVersion);
                if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.BatchJobDataVersion], false, out sArgValue))
                {
                    if (cmbWMXConnRbjWorkspaceVersion.Items.Contains(sArgValue))
                        cmbWMXConnRbjWorkspaceVersion.Text = sArgValue;
                }
            }
            else if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.BatchJobDataInPersonalFile], true, out sArgValue))
            {
                rbPersonalFile.Checked = true;
                cmbWMXDWC.Enabled = false;
                if (cmbWMXDWC.Items.Count > 0)
                    cmbWMXDWC.Text = cmbWMXDWC.Items[0].ToString();

                // The stored path or token text is restored as it was written, without any file
                // check.
                txtPersonalFile.Text = sArgValue;
                txtPersonalFile.Enabled = true;

                cmbJobDataRbjWorkspaceVersion.Items.Clear();
                cmbJobDataRbjWorkspaceVersion.Enabled = false;

                cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                cmbWMXConnRbjWorkspaceVersion.Enabled = false;
            }

            //Area Validation
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.AreaValidation], true, out sArgValue))
            {
                // A stored value other than FullDB or AOI leaves the rbFull default set above. AOI
                // is chosen only when the AreaValidation argument is missing entirely.
                if (sArgValue == "FullDB")
                {
                    rbFull.Checked = true;
                }
                else if (sArgValue == "AOI")
                {
                    rbAOI.Checked = true;
                }

            }
            else
            {
                rbAOI.Checked = true;
            }

            // The stored flag checks the box, but whether it is enabled is decided again further
            // down from the batch data source and the .rbj workspace.
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.ChangedFeaturesOnly], true, out sArgValue))
            {
                chkChangedOnly.Enabled = true;
                chkChangedOnly.Checked = true;
            }
            else
            {
                chkChangedOnly.Checked = false;
            }

            // Session Name
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevSessionName], true, out sArgValue))
            {
                this.txtRevSessionName.Text = sArgValue;
            }
            else
            {
                // Set Session Name to Job Name
                this.txtRevSessionName.Text = m_strJobIDToken;
            }

            //Workspace for Reviewer results
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevIsSameAsJobDW], true, out sArgValue))
            {
                // Same pattern as the batch data source. The chain reads RevIsSameAsJobDW, then
                // RevInWMXDW, then RevInPersonalFile and applies only the first one found.
                // RevWSVersion is selected only if it is an item of the rebuilt list, otherwise
                // the box stays empty.
                rbSameAsJobWSForRev.Checked = true;

                cmbJobDataRevWorkspaceVersion.Enabled = true;
                cmbJobDataRevWorkspaceVersion.Items.Clear();
                cmbJobDataRevWorkspaceVersion.Items.Add(Resources.JobVersionToken);
                cmbJobDataRevWorkspaceVersion.Items.Add(Resources.JOBParentVersionToken);

                if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevWSVersion], false, out sArgValue))
                {
                    if (cmbJobDataRevWorkspaceVersion.Items.Contains(sArgValue))
                        cmbJobDataRevWorkspaceVersion.Text = sArgValue;
                }

                cmbWMXConnRevWorkspaceVersion.Items.Clear();
                cmbWMXConnRevWorkspaceVersion.Enabled = false;
            }
            else if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevInWMXDW], true, out sArgValue))
            {
                rbMWXDCForREV.Checked = true;
                cmbWMXDCForRev.Enabled = true;
                // cmbWMXDCForRev is enabled on the line above, so selecting the name raises
                // cmbWMXDCForRev_SelectedIndexChanged, which loads versions. The lines below load
                // them again from the same name and then restore RevWSVersion.
                if (cmbWMXDCForRev.Items.Contains(sArgValue))
                    cmbWMXDCForRev.Text = sArgValue;

                txtPersonalFileForRev.Text = "";
                txtPersonalFileForRev.Enabled = false;

                cmbJobDataRevWorkspaceVersion.Items.Clear();
                cmbJobDataRevWorkspaceVersion.Enabled = false;

                cmbWMXConnRevWorkspaceVersion.Enabled = true;
                cmbWMXConnRevWorkspaceVersion.Items.Clear();
                PopulateVersions(sArgValue, this.cmbWMXConnRevWorkspaceVersion);
                if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevWSVersion], false, out sArgValue))
                {
                    if (cmbWMXConnRevWorkspaceVersion.Items.Contains(sArgValue))
                        cmbWMXConnRevWorkspaceVersion.Text = sArgValue;
                }
            }
            else if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevInPersonalFile], true, out sArgValue))
            {
                rbPersonalFileForRev.Checked = true;
                // The box is disabled before the placeholder is selected, so
                // cmbWMXDCForRev_SelectedIndexChanged does no version lookup.
                cmbWMXDCForRev.Enabled = false;
                if (cmbWMXDCForRev.Items.Count > 0)
                    cmbWMXDCForRev.Text = cmbWMXDCForRev.Items[0].ToString();

                txtPersonalFileForRev.Text = sArgValue;
                txtPersonalFileForRev.Enabled = true;

                cmbJobDataRevWorkspaceVersion.Items.Clear();
                cmbJobDataRevWorkspaceVersion.Enabled = false;

                cmbWMXConnRevWorkspaceVersion.Items.Clear();
                cmbWMXConnRevWorkspaceVersion.Enabled = false;
            }

            // Changed Features Only Check box
            if (txtPersonalFile.Text != "")
            {
                // This block decides whether chkChangedOnly can be used, in order of priority. A
                // personal file path for the batch data disables it. A selected connection version
                // enables it. Otherwise SetChangedFeaturesOnlyStatus lets the .rbj file's own
                // workspace decide. Because the block runs after ChangedFeaturesOnly is read, it
                // overrides the enabled state set there.
                chkChangedOnly.Enabled = false;
            }
            else
            {
                if (cmbWMXConnRbjWorkspaceVersion.Enabled && cmbWMXConnRbjWorkspaceVersion.Text != "")
                {
                    chkChangedOnly.Enabled = true;
                }
                else
                {
                    SetChangedFeaturesOnlyStatus(txtRbjFile.Text);
                }
            }

            // Set Created By
            if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.ResultsCreatedBy], true, out sArgValue))
            {
                this.txtCreatedBy.Text = sArgValue;
            }
            else
            {
                // Set to Job Assigned To
                this.txtCreatedBy.Text = m_strJobAssignedToken;
            }

            // Runs the modal loop. It returns when btnOK_Click or btnCancel_Click sets
            // DialogResult, or when the window is closed.
            ShowDialog();

            // argsOut is copied from m_Arguments for every outcome, and only btnOK_Click changes
            // that list.
            argsOut = m_Arguments.ToArray();
            return this.DialogResult;
        }
        #endregion

        #region Event handlers

        /// <summary>
        /// Lets the user pick an .rbj file, then works out whether chkChangedOnly may be used. The
        /// check runs even when the file dialog was cancelled, using whatever path is already in
        /// the box.
        /// </summary>
        private void btnBrowseRbj_Click(object sender, EventArgs e)
        {
            OpenFileDialog pOpenDlg = new OpenFileDialog();
            pOpenDlg.Title = Resources.BrowseRevBatchJob;
            pOpenDlg.InitialDirectory = @"c:\";
            pOpenDlg.Filter = "RBJ File (*.rbj)|*.rbj";
            pOpenDlg.FilterIndex = 1;
            // RestoreDirectory puts the process's current directory back after the dialog closes.
            // It does not make the dialog reopen in the last folder used.
            pOpenDlg.RestoreDirectory = true;

            if (pOpenDlg.ShowDialog() == DialogResult.OK)
            {
                this.txtRbjFile.Text = pOpenDlg.FileName;
            }

            // While the batch data override is on, the chosen source can settle the question
            // without opening the file. A real WMX connection enables the box, same-as-job leaves
            // it as it is, and a personal file disables and unchecks it. A WMX choice still on the
            // placeholder, or the override turned off, falls through to the .rbj check below.
            if ((this.chkBatchData.Checked == true))
            {
                if ((this.rbWMXDWC.Checked == true))
                {                   
                    if ((this.cmbWMXDWC.Items.Count > 0))
                    {
                        if ((this.cmbWMXDWC.Text != this.cmbWMXDWC.Items[0].ToString()))
                        {
                            this.chkChangedOnly.Enabled = true;
                            return;
                        }
                    }                    
                }
                else if ((this.rbSameAsJobWS.Checked == true))
                {
                    return;
                }
                else if ((this.rbPersonalFile.Checked == true))
                {
                    this.chkChangedOnly.Enabled = false;
                    if ((this.chkChangedOnly.Checked == true))
                    {
                        this.chkChangedOnly.Checked = false;
                    }
                    return;
                }
            }

            // Opens the batch job and asks GetBatchJobCurrentWorkspace for the workspace of its
            // first usable check. The box is enabled only when that workspace implements
            // IVersionedWorkspace. In every other case, including no workspace found or an empty
            // path, it is disabled and unchecked. SetChangedFeaturesOnlyStatus uses the same
            // logic.
            if ((this.txtRbjFile.Text != ""))
            {
                IReviewerBatchJobHelper ipReviewerBatchJobHelper = new ReviewerBatchJobHelperClass();
                IRevBatchJob ipRevBatchJob = ipReviewerBatchJobHelper.OpenBatchJob(this.txtRbjFile.Text, null);
                IWorkspace ipBatchJobCurrentWorkspace = null;
                ipBatchJobCurrentWorkspace = GetBatchJobCurrentWorkspace(ipRevBatchJob);
                if ((ipBatchJobCurrentWorkspace != null))
                {
                    if (ipBatchJobCurrentWorkspace is IVersionedWorkspace)
                    {
                        this.chkChangedOnly.Enabled = true;
                        return;
                    }
                    else
                    {
                        this.chkChangedOnly.Enabled = false;
                        if ((this.chkChangedOnly.Checked == true))
                        {
                            this.chkChangedOnly.Checked = false;
                            return;
                        }
                    }
                }
                else
                {
                    this.chkChangedOnly.Enabled = false;
                    if ((this.chkChangedOnly.Checked == true))
                    {
                        this.chkChangedOnly.Checked = false;
                        return;
                    }
                }
            }
            else
            {
                this.chkChangedOnly.Enabled = false;
                if ((this.chkChangedOnly.Checked == true))
                {
                    this.chkChangedOnly.Checked = false;
                }
            }
        }

        /// <summary>
        /// Setting DialogResult on a modal form ends ShowDialog's loop. m_Arguments is left
        /// untouched.
        /// </summary>
        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Hide();
        }

        /// <summary>
        /// Rebuilds m_Arguments from the controls and closes with OK only when every check passes.
        /// A failed check shows a message and returns with the form still open, and the list then
        /// keeps the entries added before that point. The next OK click empties it again before
        /// starting over.
        /// </summary>
        private void btnOK_Click(object sender, EventArgs e)
        {
            // Removes entries one at a time from the front until the list is empty, so the effect
            // equals Clear.
            while (m_Arguments.Count > 0)
            {
                m_Arguments.RemoveAt(0);
            }

            //Datasource for Jobs
            IJTXJobManager jobManager = m_ipDatabase.JobManager;

            //Reviewer Session Manager
            IRevSessionManager pRevSessionMfr = new RevSessionManagerClass();

            //Path to Review Batch File
            if (!string.IsNullOrEmpty(txtRbjFile.Text))
            {
                m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.BatchJobPath], txtRbjFile.Text));
            }
            else
            {
                // Each rejection in this method shows a message from Resources and returns with
                // the dialog still open. The .rbj path is the first thing checked.
                MessageBox.Show(Resources.ErrorSelectRbj);
                return;
            }

            //Batch Data Override
            if ((chkBatchData.Checked == true))
            {
                // Add override WS argument
                m_Arguments.Add(StepUtilities.CreateFlagArgument(m_expectedArgs[Args.OverrideBatchDataWS]));
            }

            //Batch Data, Same As Job
            if ((this.chkBatchData.Checked == true))
            {
                // The batch data source is written only when the override is on. For same-as-job,
                // both the flag and the selected job version token are written, and a blank
                // version stops with a message.
                if ((this.rbSameAsJobWS.Checked == true))
                {
                    if (string.IsNullOrEmpty(cmbJobDataRbjWorkspaceVersion.Text))
                    {
                        MessageBox.Show(Resources.SelectBatchJobDataVersion);
                        return;
                    }
                    else
                    {
                        m_Arguments.Add(StepUtilities.CreateFlagArgument(m_expectedArgs[Args.SameAsJobDW]));
                        m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.BatchJobDataVersion], cmbJobDataRbjWorkspaceVersion.Text));
                    }
                }
                //Batch Data In specefied WMX Data Adapter
                else if ((this.rbWMXDWC.Checked == true))
                {

                    // Index 0 is the placeholder from PopulateDataWorkspaceLists, so only a real
                    // connection writes BatchJobInWMXDW and its version. A placeholder choice
                    // writes nothing here and is rejected by the validation block below.
                    if ((this.cmbWMXDWC.Items.Count > 0))
                    {
                        if ((this.cmbWMXDWC.Text != this.cmbWMXDWC.Items[0].ToString()))
                        {
                            m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.BatchJobInWMXDW], cmbWMXDWC.SelectedItem.ToString()));
                            if (string.IsNullOrEmpty(cmbWMXConnRbjWorkspaceVersion.Text))
                            {
                                MessageBox.Show(Resources.SelectBatchJobDataVersion);
                                return;
                            }
                            else
                            {
                                m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.BatchJobDataVersion], cmbWMXConnRbjWorkspaceVersion.Text));
                            }
                        }
                    }
                }
                //Batch Data In specefied Geodatabase
                else if ((this.rbPersonalFile.Checked == true))
                {
                    // An empty path writes nothing here; the validation block below then rejects
                    // it.
                    if ((this.txtPersonalFile.Text != ""))
                    {
                        m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.BatchJobDataInPersonalFile], txtPersonalFile.Text));
                    }
                }
            }

            //Batch Data Validation
            if ((this.chkBatchData.Checked == true))
            {
                // This validation runs after the batch data arguments were appended, so a
                // rejection here returns with those entries already in m_Arguments.
                if ((this.rbWMXDWC.Checked == true))
                {
                    if ((this.cmbWMXDWC.Items.Count > 0))
                    {
                        if ((this.cmbWMXDWC.Text == this.cmbWMXDWC.Items[0].ToString()))
                        {
                            // A WMX batch data source must name a real connection: both the
                            // placeholder and an empty connection list are rejected.
                            MessageBox.Show(Resources.ErrorSelectBatchDataWS);
                            return;
                        }
                    }
                    else
                    {
                        MessageBox.Show(Resources.ErrorSelectBatchDataWS);
                        return;
                    }
                }
                else if ((this.rbPersonalFile.Checked == true))
                {
                    if ((string.IsNullOrEmpty(this.txtPersonalFile.Text)))
                    {
                        MessageBox.Show(Resources.ErrorSelectBatchDataWS);
                        return;
                    }
                }
            }

            //Area Validation
            if ((this.rbFull.Checked == true))
            {
                // The defaults in ShowDialog always leave one of the two area radio buttons
                // checked, so one AreaValidation value is written.
                m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.AreaValidation], "FullDB"));
            }
            else if ((this.rbAOI.Checked == true))
            {
                m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.AreaValidation], "AOI"));
            }

            // Whether the flag is written depends on Checked alone, not on Enabled.
            if ((this.chkChangedOnly.Checked == true))
            {
                m_Arguments.Add(StepUtilities.CreateFlagArgument(m_expectedArgs[Args.ChangedFeaturesOnly]));
            }

            // Validate the session name
            if (txtRevSessionName.Text != "")
            {
                // An empty session name stops here. Text that contains tokens is written as it
                // stands.
                m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevSessionName], this.txtRevSessionName.Text));
            }
            else
            {
                MessageBox.Show(Resources.EnterSessionName);
                return;
            }

            //Output WS for the Reviewer
            //Same as  Batch Job WS
            if ((this.rbSameAsJobWSForRev.Checked == true))
            {
                // For the same-as-job results workspace, the flag and the chosen version token are
                // both written, and the version must not be blank.
                m_Arguments.Add(StepUtilities.CreateFlagArgument(m_expectedArgs[Args.RevIsSameAsJobDW]));
                if (string.IsNullOrEmpty(cmbJobDataRevWorkspaceVersion.Text))
                {
                    MessageBox.Show(Resources.ErrosRevWSMissingVersion);
                    return;
                }
                else
                {
                    m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevWSVersion], this.cmbJobDataRevWorkspaceVersion.Text));
                }
            }
            //Different WMX Data Connection
            else if ((this.rbMWXDCForREV.Checked == true))
            {
                // Unlike the batch data WMX case, a placeholder choice or an empty connection list
                // is rejected right here with SelectWMXDataConnection.
                if ((this.cmbWMXDCForRev.Items.Count > 0))
                {
                    if ((this.cmbWMXDCForRev.Text != this.cmbWMXDCForRev.Items[0].ToString()))
                    {
                        m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevInWMXDW], cmbWMXDCForRev.SelectedItem.ToString()));
                        if (string.IsNullOrEmpty(cmbWMXConnRevWorkspaceVersion.Text))
                        {
                            MessageBox.Show(Resources.ErrosRevWSMissingVersion);
                            return;
                        }
                        else
                        {
                            m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevWSVersion], cmbWMXConnRevWorkspaceVersion.Text));
                        }
                    }
                    else
                    {
                        MessageBox.Show(Resources.SelectWMXDataConnection);
                        return;
                    }
                }
                else
                {
                    MessageBox.Show(Resources.SelectWMXDataConnection);
                    return;
                }
            }
            //Different Data Base or Personal File
            else if ((this.rbPersonalFileForRev.Checked == true))
            {
                // When the file choice is selected for the results workspace, a path or token text
                // is required.
                if ((txtPersonalFileForRev.Text != ""))
                {
                    m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevInPersonalFile], txtPersonalFileForRev.Text));
                }
                else
                {
                    MessageBox.Show(Resources.SelectFileWS);
                    return;
                }
            }


            // Validate the session name
            if (txtRevSessionName.Text.Contains("[") == false && string.IsNullOrEmpty(txtRevSessionName.Text))
            {
                MessageBox.Show(Resources.EnterSessionName);
                return;
            }

            // Created by is optional. An empty box writes no argument, and the next ShowDialog
            // then shows [JOB:ASSIGNED_TO] again because the argument is missing.
            if (!string.IsNullOrEmpty(txtCreatedBy.Text))
            {
                m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.ResultsCreatedBy], txtCreatedBy.Text));
            }

            //Close
            this.DialogResult = DialogResult.OK;
            // Hiding instead of closing keeps the form and its controls alive, so the same
            // instance can be shown again.
            this.Hide();
        }

        /// <summary>
        /// Switches the batch data source to a WMX connection. The connection box is enabled before
        /// its placeholder is selected, so cmbWMXDWC_SelectedIndexChanged runs its lookup on the
        /// placeholder name and may enable chkChangedOnly from the .rbj. Whatever it set, the lines
        /// after it disable and uncheck chkChangedOnly. The box then stays off until a real
        /// connection is selected.
        /// </summary>
        private void rbWMXDWC_CheckedChanged(object sender, EventArgs e)
        {
            if ((this.rbWMXDWC.Checked == true))
            {
                cmbWMXDWC.Enabled = true;
                if ((this.cmbWMXDWC.Items.Count > 0))
                {
                    cmbWMXDWC.Text = cmbWMXDWC.Items[0].ToString();
                }

                if ((this.chkChangedOnly.Checked == true))
                {
                    this.chkChangedOnly.Checked = false;
                }
                this.chkChangedOnly.Enabled = false;

                this.cmbJobDataRbjWorkspaceVersion.Items.Clear();
                this.cmbJobDataRbjWorkspaceVersion.Enabled = false;

                this.txtPersonalFile.Text = "";
                this.txtPersonalFile.Enabled = false;

                this.cmbWMXConnRbjWorkspaceVersion.Enabled = true;
                this.cmbWMXConnRbjWorkspaceVersion.Items.Clear();
            }
        }

        /// <summary>
        /// Switches the batch data source to a file. The connection box is disabled before it is
        /// reset to the placeholder, which keeps its SelectedIndexChanged handler from looking up
        /// versions. The typed path is kept, and chkChangedOnly is disabled and unchecked for this
        /// source.
        /// </summary>
        private void rbPersonalFile_CheckedChanged(object sender, EventArgs e)
        {
            if ((this.rbPersonalFile.Checked == true))
            {
                cmbWMXDWC.Enabled = false;
                if (cmbWMXDWC.Items.Count > 0)
                {
                    cmbWMXDWC.Text = cmbWMXDWC.Items[0].ToString();
                }

                txtPersonalFile.Enabled = true;

                cmbJobDataRbjWorkspaceVersion.Items.Clear();
                cmbJobDataRbjWorkspaceVersion.Enabled = false;

                cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                cmbWMXConnRbjWorkspaceVersion.Enabled = false;

                this.chkChangedOnly.Enabled = false;
                if ((this.chkChangedOnly.Checked == true))
                {
                    this.chkChangedOnly.Checked = false;
                }
            }
        }

        /// <summary>
        /// Results workspace on a WMX connection, using the same enable-then-reset order as
        /// rbWMXDWC_CheckedChanged. The placeholder selection therefore reaches
        /// cmbWMXDCForRev_SelectedIndexChanged, and the version list is cleared here afterwards
        /// either way.
        /// </summary>
        private void rbMWXDCForREV_CheckedChanged(object sender, EventArgs e)
        {
            if ((this.rbMWXDCForREV.Checked == true))
            {
                this.cmbWMXDCForRev.Enabled = true;
                if ((this.cmbWMXDCForRev.Items.Count > 0))
                {
                    this.cmbWMXDCForRev.Text = this.cmbWMXDCForRev.Items[0].ToString();
                }

                this.cmbJobDataRevWorkspaceVersion.Items.Clear();
                this.cmbJobDataRevWorkspaceVersion.Enabled = false;

                this.txtPersonalFileForRev.Text = "";
                this.txtPersonalFileForRev.Enabled = false;

                this.cmbWMXConnRevWorkspaceVersion.Enabled = true;
                this.cmbWMXConnRevWorkspaceVersion.Items.Clear();
            }
        }

        /// <summary>
        /// Results workspace in a file. The connection box is disabled before it is reset, so no
        /// version lookup runs, and both version lists are emptied and turned off.
        /// </summary>
        private void rbPersonalFileForRev_CheckedChanged(object sender, EventArgs e)
        {
            if ((this.rbPersonalFileForRev.Checked == true))
            {
                this.txtPersonalFileForRev.Enabled = true;
                this.cmbWMXConnRevWorkspaceVersion.Items.Clear();
                this.cmbWMXConnRevWorkspaceVersion.Enabled = false;
                this.cmbWMXDCForRev.Enabled = false;
                if ((this.cmbWMXDCForRev.Items.Count > 0))
                {
                    this.cmbWMXDCForRev.Text = this.cmbWMXDCForRev.Items[0].ToString();
                }
                this.cmbJobDataRevWorkspaceVersion.Items.Clear();
                this.cmbJobDataRevWorkspaceVersion.Enabled = false;
            }
        }

        /// <summary>
        /// Runs on every selection change of the batch data connection, including changes made in
        /// code; the Enabled check makes resets done while the box is disabled do nothing. For an
        /// enabled box it loads the connection's versions and selects the first. It then enables
        /// chkChangedOnly if the .rbj's workspace is versioned or a real connection is selected.
        /// Otherwise, while the WMX radio is checked, it disables and unchecks it.
        /// </summary>
        private void cmbWMXDWC_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.cmbWMXDWC.Enabled)
            {
                if (this.cmbWMXDWC.Items.Count > 0)
                {
                    PopulateVersions(this.cmbWMXDWC.Text, this.cmbWMXConnRbjWorkspaceVersion);
                    // PopulateVersions already selects the first version when it finds any. This
                    // step repeats that and is skipped when the list stays empty.
                    if (this.cmbWMXConnRbjWorkspaceVersion.Items.Count > 0)
                    {
                        this.cmbWMXConnRbjWorkspaceVersion.Text = this.cmbWMXConnRbjWorkspaceVersion.Items[0].ToString();
                    }
                }

                if (this.txtRbjFile.Text != "")
                {
                    IReviewerBatchJobHelper ipReviewerBatchJobHelper = new ReviewerBatchJobHelperClass();
                    IRevBatchJob ipRevBatchJob = ipReviewerBatchJobHelper.OpenBatchJob(this.txtRbjFile.Text, null);
                    IWorkspace ipBatchJobCurrentWorkspace = null;
                    ipBatchJobCurrentWorkspace = GetBatchJobCurrentWorkspace(ipRevBatchJob);

                    if (ipBatchJobCurrentWorkspace != null)
                    {
                        if (ipBatchJobCurrentWorkspace is IVersionedWorkspace)
                        {
                            this.chkChangedOnly.Enabled = true;
                            return;
                        }
                    }
                }

                if (this.rbWMXDWC.Checked && this.cmbWMXDWC.Items.Count > 0)
                {
                    if (this.cmbWMXDWC.Text != this.cmbWMXDWC.Items[0].ToString())
                    {
                        this.chkChangedOnly.Enabled = true;
                        return;
                    }

                    this.chkChangedOnly.Enabled = false;
                    if ((this.chkChangedOnly.Checked == true))
                    {
                        this.chkChangedOnly.Checked = false;
                    }
                }
            }
        }

        /// <summary>
        /// Checking the override enables the three source radio buttons and chkChangedOnly. It also
        /// refills the job version list with the two tokens, selects the first, and turns off the
        /// connection, connection version and file controls, whichever radio is currently checked.
        /// Unchecking returns to same-as-job, disables and empties every batch data control, and
        /// leaves chkChangedOnly to the .rbj check, as btnBrowseRbj_Click does.
        /// </summary>
        private void chkBatchData_CheckedChanged(object sender, EventArgs e)
        {
            if ((chkBatchData.Checked == true))
            {
                //Batch Data Options - Enable
                rbSameAsJobWS.Enabled = true;
                rbWMXDWC.Enabled = true;
                rbPersonalFile.Enabled = true;
                chkChangedOnly.Enabled = true;
                this.cmbJobDataRbjWorkspaceVersion.Enabled = true;
                this.cmbJobDataRbjWorkspaceVersion.Items.Clear();
                this.cmbJobDataRbjWorkspaceVersion.Items.Add(Resources.JobVersionToken);
                this.cmbJobDataRbjWorkspaceVersion.Items.Add(Resources.JOBParentVersionToken);

                // Items[0] exists because two items were added just above.
                this.cmbJobDataRbjWorkspaceVersion.Text = cmbJobDataRbjWorkspaceVersion.Items[0].ToString();
                this.cmbWMXDWC.Enabled = false;
                this.cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                this.cmbWMXConnRbjWorkspaceVersion.Enabled = false;
                this.txtPersonalFile.Enabled = false;
            }
            else
            {
                //Batch Data Options - Disable
                rbSameAsJobWS.Checked = true;

                // The radio is checked before it is disabled, so rbSameAsJobWS_CheckedChanged
                // still runs. The lines below then clear the version list that handler filled.
                rbSameAsJobWS.Enabled = false;
                rbWMXDWC.Enabled = false;
                rbPersonalFile.Enabled = false;
                if ((this.cmbWMXDWC.Items.Count > 0))
                {
                    this.cmbWMXDWC.Text = this.cmbWMXDWC.Items[0].ToString();
                }

                this.cmbWMXDWC.Enabled = false;
                this.cmbJobDataRbjWorkspaceVersion.Items.Clear();
                this.cmbJobDataRbjWorkspaceVersion.Enabled = false;
                this.txtPersonalFile.Text = "";
                this.txtPersonalFile.Enabled = false;

                this.cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                this.cmbWMXConnRbjWorkspaceVersion.Enabled = false;

                if (this.txtRbjFile.Text != "")
                {
                    IReviewerBatchJobHelper ipReviewerBatchJobHelper = new ReviewerBatchJobHelperClass();
                    IRevBatchJob ipRevBatchJob = ipReviewerBatchJobHelper.OpenBatchJob(this.txtRbjFile.Text, null);
                    IWorkspace ipBatchJobCurrentWorkspace = null;
                    ipBatchJobCurrentWorkspace = GetBatchJobCurrentWorkspace(ipRevBatchJob);

                    if (ipBatchJobCurrentWorkspace != null)
                    {
                        if (ipBatchJobCurrentWorkspace is IVersionedWorkspace)
                        {
                            this.chkChangedOnly.Enabled = true;
                            return;
                        }
                        else
                        {
                            this.chkChangedOnly.Enabled = false;
                            if (chkChangedOnly.Checked)
                            {
                                this.chkChangedOnly.Checked = false;
                                return;
                            }
                        }
                    }
                    else
                    {
                        this.chkChangedOnly.Enabled = false;
                        if (chkChangedOnly.Checked)
                        {
                            this.chkChangedOnly.Checked = false;
                            return;
                        }
                    }
                }
                else
                {
                    this.chkChangedOnly.Enabled = false;
                    if (chkChangedOnly.Checked)
                    {
                        this.chkChangedOnly.Checked = false;
                    }
                }
            }
        }

        /// <summary>
        /// Same-as-job batch data source. It enables chkChangedOnly without consulting the .rbj,
        /// fills the job version list with the two tokens and selects the first. The connection box
        /// is reset before it is disabled, so if it was enabled its SelectedIndexChanged handler
        /// still runs on the placeholder. The connection version list is cleared right after
        /// anyway.
        /// </summary>
        private void rbSameAsJobWS_CheckedChanged(object sender, EventArgs e)
        {
            if (rbSameAsJobWS.Checked == true)
            {
                this.chkChangedOnly.Enabled = true;
                this.cmbJobDataRbjWorkspaceVersion.Enabled = true;
                cmbJobDataRbjWorkspaceVersion.Items.Clear();
                cmbJobDataRbjWorkspaceVersion.Items.Add(Resources.JobVersionToken);
                cmbJobDataRbjWorkspaceVersion.Items.Add(Resources.JOBParentVersionToken);

                cmbJobDataRbjWorkspaceVersion.Text = cmbJobDataRbjWorkspaceVersion.Items[0].ToString();
                if ((this.cmbWMXDWC.Items.Count > 0))
                {
                    this.cmbWMXDWC.Text = this.cmbWMXDWC.Items[0].ToString();
                }

                cmbWMXDWC.Enabled = false;
                cmbWMXConnRbjWorkspaceVersion.Items.Clear();
                cmbWMXConnRbjWorkspaceVersion.Enabled = false;

                txtPersonalFile.Text = "";
                txtPersonalFile.Enabled = false;
            }
        }

        /// <summary>
        /// Same-as-job results workspace. The version list gets the two tokens with the first one
        /// selected, and the connection box is disabled before its reset, so no version lookup
        /// happens.
        /// </summary>
        private void rbSameAsJobWSForRev_CheckedChanged(object sender, EventArgs e)
        {
            if ((this.rbSameAsJobWSForRev.Checked == true))
            {
                this.cmbJobDataRevWorkspaceVersion.Enabled = true;
                this.cmbJobDataRevWorkspaceVersion.Items.Clear();
                this.cmbJobDataRevWorkspaceVersion.Items.Add(Resources.JobVersionToken);
                this.cmbJobDataRevWorkspaceVersion.Items.Add(Resources.JOBParentVersionToken);

                this.cmbJobDataRevWorkspaceVersion.Text = cmbJobDataRevWorkspaceVersion.Items[0].ToString();
                this.cmbWMXDCForRev.Enabled = false;
                if ((this.cmbWMXDCForRev.Items.Count > 0))
                {
                    this.cmbWMXDCForRev.Text = this.cmbWMXDCForRev.Items[0].ToString();
                }

                this.txtPersonalFileForRev.Text = "";
                this.txtPersonalFileForRev.Enabled = false;

                this.cmbWMXConnRevWorkspaceVersion.Items.Clear();
                this.cmbWMXConnRevWorkspaceVersion.Enabled = false;
            }
        }

        /// <summary>
        /// Loads the versions of the chosen results connection and selects the first. Unlike the
        /// batch data handler, it does not touch chkChangedOnly.
        /// </summary>
        private void cmbWMXDCForRev_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.cmbWMXDCForRev.Enabled == true)
            {
                if (this.cmbWMXDCForRev.Items.Count > 0)
                {
                    PopulateVersions(this.cmbWMXDCForRev.Text, this.cmbWMXConnRevWorkspaceVersion);
                    if (this.cmbWMXConnRevWorkspaceVersion.Items.Count > 0)
                    {
                        this.cmbWMXConnRevWorkspaceVersion.Text = this.cmbWMXConnRevWorkspaceVersion.Items[0].ToString();
                    }
                }
            }
        }

        //Fills in the Combobox with version of the DataAdapter with name "strJTXDataWorkspaceName".
        private void PopulateVersions(string strJTXDataWorkspaceName, ComboBox inComboBox)
        {
            string sDWWorkspaceName = strJTXDataWorkspaceName;

            // The target list is emptied first, so a name that matches no configured data
            // workspace leaves it empty. The connection for m_ipDatabase's alias is searched by
            // name without regard to case, so an entry Parcels matches a configured PARCELS. For
            // the first match, the data workspace is opened at the version stored in its data
            // workspace name. Every version it lists is then added in enumeration order, and the
            // first is selected.
            inComboBox.Items.Clear();

            IJTXDatabaseConnectionManager ipDatabaseConnectionManager = new JTXDatabaseConnectionManagerClass();
            IJTXDatabaseConnection ipDatabaseConnection = ipDatabaseConnectionManager.GetConnection(m_ipDatabase.Alias);

            for (int i = 0; i < (ipDatabaseConnection.DataWorkspaceCount); i++)
            {
                IJTXWorkspaceConfiguration ipWSConfig = ipDatabaseConnection.get_DataWorkspace(i);
                if (ipWSConfig.Name.ToUpper() == sDWWorkspaceName.ToUpper())
                {
                    IJTXDataWorkspaceName ipDataWSName = m_ipDatabase.GetDataWorkspaceName(ipWSConfig.DatabaseID);
                    IVersionedWorkspace ipVWS = m_ipDatabase.GetDataWorkspace(ipWSConfig.DatabaseID, ipDataWSName.Version) as IVersionedWorkspace;
                    IEnumVersionInfo ipVersions = ipVWS.Versions;
                    ipVersions.Reset();
                    IVersionInfo ipVersionInfo = ipVersions.Next();

                    while (ipVersionInfo != null)
                    {
                        inComboBox.Items.Add(ipVersionInfo.VersionName);
                        ipVersionInfo = ipVersions.Next();
                    }
                    inComboBox.Text = inComboBox.Items[0].ToString();
                    break;
                }
            }
        }

        /// <summary>
        /// Applies the .rbj rule for chkChangedOnly. The box is enabled only when the workspace of
        /// the first usable check implements IVersionedWorkspace. A non-versioned workspace, no
        /// workspace or an empty path disables and unchecks it. ShowDialog calls this only when
        /// neither a personal file path nor a connection version has already decided.
        /// </summary>
        private void SetChangedFeaturesOnlyStatus(string strRbjPath)
        {
            if (strRbjPath != "")
            {
                IReviewerBatchJobHelper ipReviewerBatchJobHelper = new ReviewerBatchJobHelperClass();
                // The batch job is opened again on every call; nothing is cached between the
                // handlers that do this.
                IRevBatchJob ipRevBatchJob = ipReviewerBatchJobHelper.OpenBatchJob(strRbjPath, null);
                IWorkspace ipBatchJobCurrentWorkspace = null;
                ipBatchJobCurrentWorkspace = GetBatchJobCurrentWorkspace(ipRevBatchJob);
                if ((ipBatchJobCurrentWorkspace != null))
                {
                    if (ipBatchJobCurrentWorkspace is IVersionedWorkspace)
                    {
                        this.chkChangedOnly.Enabled = true;
                        return;
                    }
                    else
                    {
                        this.chkChangedOnly.Enabled = false;
                        if ((this.chkChangedOnly.Checked == true))
                        {
                            this.chkChangedOnly.Checked = false;
                            return;
                        }
                    }
                }
                else
                {
                    this.chkChangedOnly.Enabled = false;
                    if ((this.chkChangedOnly.Checked == true))
                    {
                        this.chkChangedOnly.Checked = false;
                        return;
                    }
                }
            }
            else
            {
                this.chkChangedOnly.Enabled = false;
                if ((this.chkChangedOnly.Checked == true))
                {
                    this.chkChangedOnly.Checked = false;
                }
            }
        }

        #endregion

        #region Expand and Collapse

        /// <summary>
        /// Runs on every timer tick. The designer sets no Interval, so the Timer default of 100 ms
        /// applies. Each tick animates the section whose number ExpandCollapse stored, passing that
        /// section's direction flag and open height. ExecuteExpandCollapseTimer stops the timer
        /// once the target height is reached.
        /// </summary>
        private void expandCollapseTime_Tick(object sender, EventArgs e)
        {
            if (m_intGrpNumber == 1)
            {
                ExecuteExpandCollapseTimer(m_bExpand, grpRevDataWorkspace, m_intGrpRevDataWorkspaceHeight);
            }
            else if (m_intGrpNumber == 2)
            {
                ExecuteExpandCollapseTimer(m_bExpandRevWS, grpRevWorkspace, m_intGrpRevWorkspaceHeight);
            }
            else if (m_intGrpNumber == 3)
            {
                ExecuteExpandCollapseTimer(m_bExpandRevAV, grpArea, m_intGrpAreaValidationHeight);
            }
            else if (m_intGrpNumber == 4)
            {
                ExecuteExpandCollapseTimer(m_bExpandRevSession, grpSession, m_intGrpRevSessionHeight);
            }
            else if (m_intGrpNumber == 5)
            {
                ExecuteExpandCollapseTimer(m_bExpandCreatedBy, grpCreatedBy, m_intGrpCreatedByHeight);
            }
            else
            {
                // Covers any number outside 1 to 5; ExpandCollapse itself stores only 1 to 5.
                RePositionControls();
                expandCollapseTime.Stop();
            }
        }

        /// <summary>
        /// Moving over the form or the panel puts every section's picture back to the plain e1 or
        /// c1 image, replacing the hover image set by the picture boxes' MouseHover handlers.
        /// </summary>
        private void RunReviewerBatchJobForm_MouseHover(object sender, EventArgs e)
        {
            UpdateExpandCollapsePicture();
        }

        private void panel1_MouseMove(object sender, MouseEventArgs e)
        {
            UpdateExpandCollapsePicture();
        }

        /// <summary>
        /// Each picture box click passes its own group number, picture box and group to
        /// ExpandCollapse, and keeps the returned direction in that section's flag.
        /// </summary>
        private void BarchDataPictureBox_Click(object sender, EventArgs e)
        {
            m_bExpand = ExpandCollapse(1, BatchDataPictureBox, grpRevDataWorkspace);
        }

        private void BatchDataPictureBox_MouseHover(object sender, EventArgs e)
        {
            UpdateExpandCollapsePictureOnMouseHover(BatchDataPictureBox, grpRevDataWorkspace);
        }

        private void RevWSPictureBox_Click(object sender, EventArgs e)
        {
            m_bExpandRevWS = ExpandCollapse(2, RevWSPictureBox, grpRevWorkspace);
        }

        private void RevWSPictureBox_MouseHover(object sender, EventArgs e)
        {
            UpdateExpandCollapsePictureOnMouseHover(RevWSPictureBox, grpRevWorkspace);
        }

        private void AreaValidationPictureBox_Click(object sender, EventArgs e)
        {
            m_bExpandRevAV = ExpandCollapse(3, AreaValidationPictureBox, grpArea);
        }

        private void AreaValidationPictureBox_MouseHover(object sender, EventArgs e)
        {
            UpdateExpandCollapsePictureOnMouseHover(AreaValidationPictureBox, grpArea);
        }

        private void RevSessionPictureBox_Click(object sender, EventArgs e)
        {
            m_bExpandRevSession = ExpandCollapse(4, RevSessionPictureBox, grpSession);
        }

        private void RevSessionPictureBox_MouseHover(object sender, EventArgs e)
        {
            UpdateExpandCollapsePictureOnMouseHover(RevSessionPictureBox, grpSession);
        }

        private void CreatedByPictureBox_Click(object sender, EventArgs e)
        {
            m_bExpandCreatedBy = ExpandCollapse(5, CreatedByPictureBox, grpCreatedBy);
        }

        private void CreatedByPictureBox_MouseHover(object sender, EventArgs e)
        {
            UpdateExpandCollapsePictureOnMouseHover(CreatedByPictureBox, grpCreatedBy);
        }

        /// <summary>
        /// Chooses each section's image from its height alone. A height of at most 1 pixel counts
        /// as collapsed and gets e1; any other height gets c1. A new section would need its own
        /// block here.
        /// </summary>
        private void UpdateExpandCollapsePicture()
        {
            //For Batch Data Revision Workspace
            if (this.grpRevDataWorkspace.Height <= 1)
            {
                BatchDataPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            }
            else
            {
                BatchDataPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            }


            //For Revision Output Workspace
            if (this.grpRevWorkspace.Height <= 1)
            {
                RevWSPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            }
            else
            {
                RevWSPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            }


            //For Area Validation
            if (this.grpArea.Height <= 1)
            {
                AreaValidationPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            }
            else
            {
                AreaValidationPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            }

            //For Revision Session
            if (this.grpSession.Height <= 1)
            {
                RevSessionPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            }
            else
            {
                RevSessionPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            }

            //For Created By Section
            if (this.grpCreatedBy.Height <= 1)
            {
                CreatedByPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e1;
            }
            else
            {
                CreatedByPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            }
        }

        /// <summary>
        /// Hover version of the same rule: e2 for a collapsed group and c2 for an open one.
        /// </summary>
        private void UpdateExpandCollapsePictureOnMouseHover(PictureBox picBoxControl, GroupBox grpBoxControl)
        {
            if (grpBoxControl.Height <= 1)
            {
                picBoxControl.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e2;
            }
            else
            {
                picBoxControl.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c2;
            }
        }

        private bool ExpandCollapse(int intGroupBoxID, PictureBox picBoxControl, GroupBox grpBoxControl)
        {
            // The number is recorded first, so the next tick works on this section even if another
            // section's animation was still running.
            m_intGrpNumber = intGroupBoxID;

            // The direction comes from the current height alone: a group at height 0 opens (Mono
            // reads 1 for a group collapsed before the form is shown), and any other height
            // closes. The caller stores the result in that group's own flag, which the tick
            // handler reads.
            bool m_bExpand = false;
            if (grpBoxControl.Height <= 1)
            {
                m_bExpand = true;
                picBoxControl.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c2;
            }
            else
            {
                m_bExpand = false;
                picBoxControl.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.e2;
            }

            // Starting a timer that is already running leaves it running; the tick handler simply
            // picks up the new group number.
            expandCollapseTime.Start();

            return m_bExpand;
        }

        /// <summary>
        /// One animation step. It moves the group's height by half its open height toward 0 or
        /// toward the open height. Once the target is reached or passed, it restacks everything
        /// below and stops the timer. Until that last step the sections below keep their old
        /// positions.
        /// </summary>
        private void ExecuteExpandCollapseTimer(bool bExpand, GroupBox grpBoxControl, int intGroupBoxOriginalHeight)
        {
            if (bExpand == true && grpBoxControl.Height < intGroupBoxOriginalHeight)
            {
                // Each tick moves half the open height, so a group opens or closes in two ticks.
                // For example, 264 goes 0, 132, 264, and closing goes 264, 132, 0. The four open
                // heights used here are all even, so each one lands exactly on 0 or on its target
                // (one pixel past it when it opens from Mono's 1).
                grpBoxControl.Height = grpBoxControl.Height + (intGroupBoxOriginalHeight / 2);
            }
            else if (bExpand == false && grpBoxControl.Height > 0)
            {
                grpBoxControl.Height = grpBoxControl.Height - (intGroupBoxOriginalHeight / 2);
            }

            // Comparing with >= and <= instead of == lets the animation end even when a step
            // overshoots, as it does for an odd height or one that starts at 1.
            if ((bExpand == true && grpBoxControl.Height >= intGroupBoxOriginalHeight)
                || (bExpand == false && grpBoxControl.Height <= 0))
            {
                RePositionControls();
                expandCollapseTime.Stop();
            }
        }

        /// <summary>
        /// Stacks the sections top to bottom, starting from the batch data group's position. Each
        /// following label sits 18 pixels, its picture box 13 and its group 35 below the bottom of
        /// the group above. The order is batch data, results workspace, session, area validation,
        /// created by, and each line reads the Location of a group placed just before, so the
        /// statements must keep this order. Example: with the batch data group at Y 40 and height
        /// 0, the results label goes to 58, its picture box to 53 and its group to 75.
        /// </summary>
        private void RePositionControls()
        {
            //Revision Data Workspace Label
            lblReviewerWorkspace.Top = grpRevDataWorkspace.Location.Y + grpRevDataWorkspace.Height + 18;

            //Revision Data Workspace Picture Control
            RevWSPictureBox.Top = grpRevDataWorkspace.Location.Y + grpRevDataWorkspace.Height + 13;

            //Reviser Workspace Controls
            grpRevWorkspace.Top = grpRevDataWorkspace.Location.Y + grpRevDataWorkspace.Height + 35;

            // From here on the anchor is the results workspace group, so its Top must already have
            // been set above.
            lblRevSession.Top = grpRevWorkspace.Location.Y + grpRevWorkspace.Height + 18;
            RevSessionPictureBox.Top = grpRevWorkspace.Location.Y + grpRevWorkspace.Height + 13;

            //Revision Session Group Box
            grpSession.Top = grpRevWorkspace.Location.Y + grpRevWorkspace.Height + 35;

            //Area Validation Label
            lblAreaalidation.Top = grpSession.Location.Y + grpSession.Height + 18;

            //Area Validation Picture Control
            AreaValidationPictureBox.Top = grpSession.Location.Y + grpSession.Height + 13;

            //Area Validation Controls
            grpArea.Top = grpSession.Location.Y + grpSession.Height + 35;

            //Created By Label
            lblCreatedBy.Top = grpArea.Location.Y + grpArea.Height + 18;

            //Created By Picture Control
            CreatedByPictureBox.Top = grpArea.Location.Y + grpArea.Height + 13;

            //Created By Controls
            grpCreatedBy.Top = grpArea.Location.Y + grpArea.Height + 35;

            //Empty Label
            lblTemp.Top = grpCreatedBy.Top + grpCreatedBy.Height + 1;
        }
        #endregion

        // Validate the session name on the reviewer workspace
        private bool ValidateSessionName(string strSessionName, IWorkspace ipRevWorkspace)
        {
            // New Session Manager
            IRevSessionManager revSessionManager = new RevSessionManagerClass();

            // Reports whether the reviewer tables of ipRevWorkspace already hold a session with
            // this name, compared without regard to case. It returns false when the workspace has
            // no reviewer tables, when no name enumeration comes back, or when no name matches.
            if (revSessionManager.WorkspaceContainsRevTables(ipRevWorkspace, true))
            {
                IRevSessionNameEnum ipRevSessionNameEn = revSessionManager.GetRevSessionNames(ipRevWorkspace);

                if (ipRevSessionNameEn == null)
                {
                    return false;
                }

                ipRevSessionNameEn.Reset();
                IRevSessionName ipSessName = ipRevSessionNameEn.Next();

                // Walks the names until Next returns null, and the first match returns true; for
                // example Session1 matches a stored SESSION1.
                while ((ipSessName != null))
                {
                    if (ipSessName.Name.ToUpper() == strSessionName.ToUpper())
                    {
                        return true;
                    }

                    ipSessName = ipRevSessionNameEn.Next();
                }
            }
            else
            {
                return false;
            }

            return false;
        }

        //Identify the WS of the first Rule
        private IWorkspace GetBatchJobCurrentWorkspace(IRevBatchJob ipBatchJob)
        {
            // Walks the batch job's checks in order and returns the workspace of the first check
            // whose resource to validate is set. For feature class, image workspace, network,
            // raster, table and TIN resources this is the dataset's Workspace. For a workspace
            // resource it is the resource itself. Other resource types are skipped. Null comes
            // back when no check qualifies, or when an exception is raised; its message is then
            // shown to the user.
            IWorkspace ipWorkspace = null;
            try
            {
                for (int i = 0; i < ipBatchJob.Count; i++)
                {
                    IRevCheck ipRevCheck = ipBatchJob.get_RevCheck(i);

                    if ((ipRevCheck != null))
                    {
                        IRevResource ipRevResource = ipRevCheck.ResourceCollection.ResourceToValidate;

                        if ((ipRevResource != null))
                        {
                            if ((ipRevResource.ResourceType == reviewerResourceType.reviewerResourceFeatureClass
                                || ipRevResource.ResourceType == reviewerResourceType.reviewerResourceImageWorkspace
                                || ipRevResource.ResourceType == reviewerResourceType.reviewerResourceNetwork
                                || ipRevResource.ResourceType == reviewerResourceType.reviewerResourceRaster
                                || ipRevResource.ResourceType == reviewerResourceType.reviewerResourceTable
                                || ipRevResource.ResourceType == reviewerResourceType.reviewerResourceTin))
                            {
                                if ((ipRevResource.Resource != null))
                                {
                                    // The first qualifying check decides, and later checks are
                                    // never examined, so a batch job that uses several workspaces
                                    // is judged by its first check alone.
                                    ipWorkspace = (ipRevResource.Resource as IDataset).Workspace;
                                    break;
                                }
                            }
                            else if ((ipRevResource.ResourceType == reviewerResourceType.reviewerResourceWorkspace))
                            {
                                if ((ipRevResource.Resource != null))
                                {
                                    ipWorkspace = ipRevResource.Resource as IWorkspace;
                                    break;
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception e)
            {
                MessageBox.Show(e.Message);
            }

            return ipWorkspace;
        }

        private bool DataWorkspaceExists(string sDWName, string strDWVersion, out IWorkspace pDataWorkspace, out string sDWID)
        {
            // Looks through all data workspace names for matches on name, ignoring case, and tries
            // to open each match at strDWVersion. The first one that opens returns true with the
            // workspace and its database ID. Errors while opening are swallowed, so a match that
            // fails to open is passed over and the search goes on. If nothing opens, the outs stay
            // null and empty and false is returned.
            pDataWorkspace = null;
            sDWID = "";

            IJTXDataWorkspaceNameSet ipDataWSNameSet = m_ipDatabase.GetDataWorkspaceNames(null);

            for (int i = 0; i < ipDataWSNameSet.Count; i++)
            {
                if (ipDataWSNameSet[i].Name.ToUpper() == sDWName.ToUpper())
                {
                    IWorkspace ipWS = null;

                    try
                    {
                        ipWS = m_ipDatabase.GetDataWorkspace(ipDataWSNameSet[i].DatabaseID, strDWVersion);
                    }
                    catch
                    {
                    }

                    if ((ipWS != null))
                    {
                        pDataWorkspace = ipWS;
                        sDWID = ipDataWSNameSet[i].DatabaseID;
                        return true;
                    }
                }
            }

            return false;
        }

        private void PopulateDataWorkspaceLists(ComboBox ipCombobox)
        {
            // Fills a connection box with the CmbSelectDataWS placeholder at index 0, then each
            // data workspace name of the connection for m_ipDatabase's alias in connection order.
            // The rest of the form relies on index 0 meaning no connection chosen, so no entry may
            // be inserted ahead of it.
            IJTXDatabaseConnectionManager ipDatabaseConnectionManager = new JTXDatabaseConnectionManagerClass();
            IJTXDatabaseConnection ipDatabaseConnection = ipDatabaseConnectionManager.GetConnection(m_ipDatabase.Alias);

            ipCombobox.Items.Clear();

            ipCombobox.Items.Add(Resources.CmbSelectDataWS);

            for (int i = 0; i < ipDatabaseConnection.DataWorkspaceCount; i++)
            {
                IJTXWorkspaceConfiguration ipWSConfig = ipDatabaseConnection.get_DataWorkspace(i);
                ipCombobox.Items.Add(ipWSConfig.Name);
            }

            // The count is at least 1 here because of the placeholder, so the placeholder ends up
            // selected.
            if (ipCombobox.Items.Count > 0)
            {
                ipCombobox.Text = ipCombobox.Items[0].ToString();
            }
        }

        private bool GetArgValue(ref object[] args, string strArgName, out string sValue)
        {
            // Returns the first argument whose text contains strArgName anywhere, with the /name:
            // prefix and every double quote removed. For example, /BatchJobPath:"C:\jobs\a.rbj"
            // gives C:\jobs\a.rbj. Because the test is a substring match, an earlier argument
            // whose longer name contains this one would match first. When nothing matches, sValue
            // is empty and false is returned.
            sValue = "";
            foreach (var singleArg in args)
            {
                string sArg = singleArg.ToString();
                if (sArg.Contains(strArgName))
                {
                    sArg = sArg.Replace("/" + strArgName + ":", "");
                    sArg = sArg.Replace("\"", "");

                    sValue = sArg;

                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Each path, session and created-by box forwards its key presses, together with the
        /// database, to RevUtilities.ShowTokenPickerKeyPress, which decides how to react.
        /// </summary>
        private void txtRbjFile_KeyDown(object sender, KeyEventArgs e)
        {
            RevUtilities.ShowTokenPickerKeyPress(this.m_ipDatabase, sender, e);
        }

        private void txtPersonalFile_KeyDown(object sender, KeyEventArgs e)
        {
            RevUtilities.ShowTokenPickerKeyPress(this.m_ipDatabase, sender, e);
        }

        private void txtPersonalFileForRev_KeyDown(object sender, KeyEventArgs e)
        {
            RevUtilities.ShowTokenPickerKeyPress(this.m_ipDatabase, sender, e);
        }

        private void txtRevSessionName_KeyDown(object sender, KeyEventArgs e)
        {
            RevUtilities.ShowTokenPickerKeyPress(this.m_ipDatabase, sender, e);
        }

        private void txtCreatedBy_KeyDown(object sender, KeyEventArgs e)
        {
            RevUtilities.ShowTokenPickerKeyPress(this.m_ipDatabase, sender, e);
        }

        /// <summary>
        /// Each picker click passes the clicked picture box to
        /// RevUtilities.ShowTokenPickerImageClick; the constructor set that picture box's Tag to
        /// its text box.
        /// </summary>
        private void rbjTokenPickerGDB_Click(object sender, EventArgs e)
        {
            RevUtilities.ShowTokenPickerImageClick(this.m_ipDatabase, this.rbjTokenPickerGDB, sender, e);
        }

        private void rbjWorkspaceTokenPickerGDB_Click(object sender, EventArgs e)
        {
            RevUtilities.ShowTokenPickerImageClick(this.m_ipDatabase, this.rbjWorkspaceTokenPickerGDB, sender, e);
        }

        private void revWorkspaceTokenPickerGDB_Click(object sender, EventArgs e)
        {
            RevUtilities.ShowTokenPickerImageClick(this.m_ipDatabase, this.revWorkspaceTokenPickerGDB, sender, e);
        }

        private void sessionNameTokenPickerGDB_Click(object sender, EventArgs e)
        {
            RevUtilities.ShowTokenPickerImageClick(this.m_ipDatabase, this.sessionNameTokenPickerGDB, sender, e);
        }

        private void createdByTokenPickerGDB_Click(object sender, EventArgs e)
        {
            RevUtilities.ShowTokenPickerImageClick(this.m_ipDatabase, this.createdByTokenPickerGDB, sender, e);
        }

        /// <summary>
        /// A picker appears when its text box gains focus and is hidden again by the matching Leave
        /// handler.
        /// </summary>
        private void txtRbjFile_Enter(object sender, EventArgs e)
        {
            this.rbjTokenPickerGDB.Visible = true;
        }

        private void txtRbjFile_Leave(object sender, EventArgs e)
        {
            this.rbjTokenPickerGDB.Visible = false;
        }

        private void txtPersonalFile_Enter(object sender, EventArgs e)
        {
            this.rbjWorkspaceTokenPickerGDB.Visible = true;
        }

        private void txtPersonalFile_Leave(object sender, EventArgs e)
        {
            this.rbjWorkspaceTokenPickerGDB.Visible = false;
        }

        private void txtPersonalFileForRev_Enter(object sender, EventArgs e)
        {
            this.revWorkspaceTokenPickerGDB.Visible = true;
        }

        private void txtPersonalFileForRev_Leave(object sender, EventArgs e)
        {
            this.revWorkspaceTokenPickerGDB.Visible = false;
        }

        private void txtRevSessionName_Enter(object sender, EventArgs e)
        {
            this.sessionNameTokenPickerGDB.Visible = true;
        }

        private void txtRevSessionName_Leave(object sender, EventArgs e)
        {
            this.sessionNameTokenPickerGDB.Visible = false;
        }

        private void txtCreatedBy_Enter(object sender, EventArgs e)
        {
            this.createdByTokenPickerGDB.Visible = true;
        }

        private void txtCreatedBy_Leave(object sender, EventArgs e)
        {
            this.createdByTokenPickerGDB.Visible = false;
        }
    }
}
