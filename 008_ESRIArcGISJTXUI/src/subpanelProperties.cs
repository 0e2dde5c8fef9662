/*
 * Shows one job's properties in a tabbed panel and lets the user edit them: name, parent job,
 * owner, assignment, priority, status, dates, data workspace and versions, and description. Attach
 * must run first, because it stores the application and reads the privilege flags and the priority
 * and status lists that every later load depends on. SetJob puts the job into a JobCache whose
 * loader is LoadJobInformation, and RefreshJob loads it only while the panel is visible; becoming
 * visible with no pending edits reloads it. Edit handlers set m_bIsDirty, which drives IsDirty and
 * CanSave. Save copies the controls back into the cached job, stores it, logs activities, sends
 * notifications, raises OnJobUpdated and reloads. CanAssignJob rebuilds the shared user and group
 * lists that LoadUserProperties then gives to the assignment tree.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using JTXUtilities = ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinEditors;
using Infragistics.Win.UltraWinSchedule;
using Infragistics.Win.UltraWinSchedule.CalendarCombo;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// The fixed Guid attribute gives the type a stable identity for COM interop. It implements
    /// both the job-panel and workflow-info-panel interfaces, so a host can hand it a job and later
    /// push workflow changes through RefreshWorkflowInfo.
    /// </summary>
    [Guid("01aad372-1c64-3b9f-9b7c-ae0823536130")]
    public class subpanelProperties : UserControl, IJTXJobPanel, IJTXWorkflowInfoPanel
    {
        /// <summary>
        /// Set by Attach. Database, LoadDatabase and most load and click handlers dereference it,
        /// so nothing else works before Attach.
        /// </summary>
        private IJTXApplication m_ipApplication;
        /// <summary>
        /// Holds the job currently shown; the loader delegate passed at construction is
        /// LoadJobInformation, which the cache calls from LoadCachedJob.
        /// </summary>
        private JobCache m_jobCache;
        /// <summary>
        /// Priorities keyed by priority value. PopulatePriorityList adds names to comboBox_priority
        /// in this same sorted order, so IndexOfKey on a job's priority value is also the combo
        /// index.
        /// </summary>
        private SortedList<int, IJTXPriority> m_prioritiesSortedByPriority;
        /// <summary>
        /// Statuses keyed by status ID. The combo holds StatusEntry items in the same order, so
        /// IndexOfKey on a status ID gives the combo index.
        /// </summary>
        private SortedList<int, IJTXStatus> m_statusList;
        /// <summary>
        /// Full names offered in the assignment tree. CanAssignJob rebuilds it, and it is only
        /// created in LoadDatabase, so it stays null until a database is present.
        /// </summary>
        private List<string> m_shownUserList;
        /// <summary>
        /// Group names offered in the assignment tree, rebuilt by CanAssignJob alongside
        /// m_shownUserList.
        /// </summary>
        private List<string> m_shownGroupList;
        /// <summary>
        /// Set in LoadGeneralProperties by comparing OwnedBy with the current system user.
        /// GetCanUpdate reads it, so general properties must load before the update check.
        /// </summary>
        private bool m_bIsJobOwner;
        /// <summary>
        /// Privilege flags read once in LoadDatabase; later privilege changes are not picked up
        /// until Attach runs again.
        /// </summary>
        private bool m_bCanUpdateProperties;
        private bool m_bCanAssignAnyJob;
        private bool m_bHasGroupJobAssign;
        private bool m_bHasIndividualJobAssign;
        /// <summary>
        /// True once any editable control changes; CanSave mirrors it, and loads and Save clear it
        /// afterwards.
        /// </summary>
        private bool m_bIsDirty;
        /// <summary>
        /// Read on every job load in LoadJobInformation before RefreshEnabledState and
        /// LoadVersionProperties use it.
        /// </summary>
        private bool m_bHasManageDataWS;
        private bool m_bHasManageVersion;
        /// <summary>
        /// Lets a user with the held-jobs privilege edit a job that has holds; without it, any hold
        /// makes the job read-only.
        /// </summary>
        private bool m_bCanUpdateHeldJob;
        /// <summary>
        /// From the pending-days configuration property; when true, LoadDateProperties fills
        /// label_Pending.
        /// </summary>
        private bool m_bShowPending;
        /// <summary>
        /// Passed to GetPendingDays so the count can take holds into account.
        /// </summary>
        private bool m_bPendingUseHolds;

        /// <summary>
        /// Designer container owning the tooltip; disposed in Dispose.
        /// </summary>
        private IContainer components;
        private Button button_selectParentJob;
        private TextBox textBox_parentJob;
        private TextBox textBox_jobName;
        private Button button_browseParentVersion;
        private Button button_browseVersion;
        private TextBox textBox_parentVersion;
        private TextBox textBox_version;
        private ComboBox comboBox_status;
        private ComboBox comboBox_priority;
        private RichTextBox richTextBox_description;
        private UltraLabel ultraLabel4;
        private UltraLabel ultraLabel3;
        private UltraLabel ultraLabel8;
        private UltraLabel ultraLabel7;
        private UltraLabel ultraLabel6;
        private UltraLabel ultraLabel5;
        private UltraLabel ultraLabel11;
        private UltraLabel ultraLabel10;
        private UltraLabel ultraLabel12;
        private UltraLabel ultraLabel13;
        private UltraCheckEditor checkBox_hasStartDate;
        private UltraCheckEditor checkBox_hasDueDate;
        private UltraLabel ultraLabel14;
        private UltraLabel ultraLabel15;
        private ComboBox comboDataWS;
        private UltraLabel ultraLabel16;
        private UltraLabel label_jobIDAndType;
        private UltraLabel label_createdByOn;
        private UltraLabel label_endedDate;
        private UltraLabel label_startedDate;
        private ComboBox comboBox_jobOwner;
        private UltraLabel label_aoiDefined;
        private UltraLabel label_percComplete;
        private GroupBox groupBox1;
        private TabControl tabControl_jobProperties;
        private TabPage tabPage_info;
        private TabPage tabPage_dataWorkspace;
        private GroupBox groupBox3;
        private TabPage tabPage_dates;
        private TabPage tabPage_description;
        private UltraLabel label_jobStatus;
        private UltraLabel ultraLabel1;
        private JobAssignmentTreeDropDown assignmentTree;
        private Button cmdAssignToSelf;
        private System.Windows.Forms.ToolTip toolTip;
        private System.Windows.Forms.Label label_currentStepValue;
        private UltraLabel label_Pending;
        private UltraLabel label_PendingCaption;
        private UltraCalendarCombo calendarCombo_startDate;
        private UltraCalendarCombo calendarCombo_dueDate;

        /// <summary>
        /// Last start date the ValueChanged handler accepted. A new value is only treated as a
        /// change when its date part differs from this one.
        /// </summary>
        private DateTime m_dtCurrentStartDate = DateTime.Now;
        /// <summary>
        /// Last due date accepted by the due-date ValueChanged handler; it plays the same role as
        /// m_dtCurrentStartDate.
        /// </summary>
        private DateTime m_dtCurrentDueDate = DateTime.Now;

        /// <summary>
        /// Controls must exist before the cache is built, because the loader it wraps writes
        /// straight into them.
        /// </summary>
        public subpanelProperties()
        {
            InitializeComponent();
            m_jobCache = new JobCache(new JobLoader(LoadJobInformation));
        }

        /// <summary>
        /// Caption and Tooltip both return the same resource string.
        /// </summary>
        public string Caption => Resources.DefaultPropertiesCaption;
        public string Title => Resources.DefaultPropertiesTitle;
        public IJTXDatabase Database => m_ipApplication.CurrentDatabase;
        public string Tooltip => Resources.DefaultPropertiesCaption;

        /// <summary>
        /// Turns white pixels of the resource image transparent before returning it, and returns
        /// null when the resource image is missing.
        /// </summary>
        public Image Icon
        {
            get
            {
                var image = Resources.tab_main_job_properties;

                if (image != null)
                {
                    image.MakeTransparent(Color.White);
                    return image;
                }
                return null;
            }
        }

        /// <summary>
        /// CanSave and IsDirty both report the same flag; undo and redo are not offered, so their
        /// methods below do nothing.
        /// </summary>
        public bool IsDirty => m_bIsDirty;

        public bool CanUndo => false;

        public bool CanRedo => false;

        public bool CanSave => m_bIsDirty;

        // this is a control to be called by clients to set the specified job
        // on this panel. The panel should then cache this job for future reference
        public void SetJob(IJTXJob ipJob)
        {
            // A null job clears and disables the panel instead of loading.
            if (ipJob != null)
            {
                m_jobCache.CachedJob = ipJob;
                
                RefreshJob();
            }
            else
            {
                ResetPanel();
            }
        }

        /// <summary>
        /// A multi-job selection is never edited here; the panel is cleared and disabled whatever
        /// the list holds.
        /// </summary>
        public void SetJobs(List<IJTXJob> jobs)
        {
            ResetPanel();
        }

        /// <summary>
        /// A hidden panel skips the load, and subpanelProperties_VisibleChanged reloads it later.
        /// Loading fills the controls, which fires their change handlers and sets the dirty flag,
        /// so the flag is cleared after the load. On failure the panel is disabled and the
        /// exception goes back to the caller.
        /// </summary>
        public void RefreshJob()
        {
            try
            {
                if (Visible)
                {
                    m_jobCache.LoadCachedJob();
                    m_bIsDirty = false;
                    Enabled = true;
                }
            }
            catch (Exception)
            {
                Enabled = false;
                throw;
            }
        }

        /// <summary>
        /// Writes every control back into the cached job before Store, so values the user did not
        /// touch are written again as loaded. The job must already be cached; any exception,
        /// including a rethrown COM error, ends in the warning box below and leaves the panel
        /// dirty.
        /// </summary>
        public void Save()
        {
            try
            {
                var ipJob = m_jobCache.CachedJob;

                ipJob.Name = textBox_jobName.Text;
                ipJob.Description = richTextBox_description.Text;
                // The owner combo holds full names, so the selection is converted back to a
                // username.
                ipJob.OwnedBy = ConfigurationCache.GetUsernameFromFullName((string)comboBox_jobOwner.SelectedItem);
                // The Tag always holds an int, set by LoadGeneralProperties or the parent-job
                // dialog; 0 means no parent.
                ipJob.ParentJob = (int)textBox_parentJob.Tag;
                var versionUpdated = false;

                // The placeholder text means the job has no version, so it is not stored as a
                // version name. versionUpdated then triggers the extra version log and
                // notification after Store.
                if (textBox_version.Text != Resources.VersionNotExist)
                {
                    if (ipJob.VersionName != textBox_version.Text)
                    {
                        versionUpdated = true;
                    }
                    ipJob.VersionName = textBox_version.Text;
                }

                ipJob.ParentVersion = textBox_parentVersion.Text;

                // An unchecked box stores Constants.NullDate, the same value LoadDateProperties
                // reads back as "no date".
                ipJob.StartDate = (checkBox_hasStartDate.Checked ? JobUtilities.ConvertTimeToMidday((DateTime) calendarCombo_startDate.Value) : Constants.NullDate);
                ipJob.DueDate = (checkBox_hasDueDate.Checked ? JobUtilities.ConvertTimeToMidday((DateTime) calendarCombo_dueDate.Value) : Constants.NullDate);

                var successful = false;
                var warningMsg = "";

                // Finds the priority object by matching its name against the selected text; the
                // first match wins, and if nothing matches the job's priority stays unchanged.
                if (comboBox_priority.SelectedIndex >= 0)
                {
                    var priorityList = m_prioritiesSortedByPriority.Values.GetEnumerator();
                    successful = false;
                    warningMsg = comboBox_priority.SelectedItem.ToString();
                    while (!successful && priorityList.MoveNext())
                    {
                        if (priorityList.Current.Name == warningMsg)
                        {
                            ipJob.Priority = priorityList.Current;
                            successful = true;
                        }
                    }
                }

                // The StatusEntry item already carries its status object, so it is assigned
                // directly without a lookup.
                if (comboBox_status.SelectedIndex >= 0)
                {
                    var statusList = m_statusList.Values.GetEnumerator();
                    successful = false;
                    var entry = (StatusEntry)comboBox_status.SelectedItem;
                    if (entry != null)
                    {
                        ipJob.Status = entry.Status;
                    }
                }

                // Only the AssignedTo string is compared. A change of type alone, from user to
                // group with the same name, does not log or notify.
                var oldMode = ipJob.AssignedTo;
                ipJob.AssignedTo = assignmentTree.AssignedTo;
                ipJob.AssignedType = assignmentTree.AssignmentType;

                //  Only log/send if assignment changed
                if (oldMode != ipJob.AssignedTo)
                {
                    var activityType = ConfigurationCache.GetActivityType(Constants.ACTTYPE_ASSIGN_JOB);
                    if (activityType != null)
                    {
                        // The property set marks this assignment as a manual override in the
                        // logged activity.
                        IPropertySet propSet = new PropertySetClass();
                        propSet.SetProperty(Constants.OVERRIDE_ASSIGNED_MODE, Constants.OVERRIDE_ASSIGNED_MODE_MANU);
                        ipJob.LogJobAction(activityType, propSet, "");
                    }
                    JobUtilities.SendNotification(Constants.NOTIF_JOB_ASSIGNED, m_ipApplication.CurrentDatabase, ipJob, null);
                }

                // Logging and the property, version and update notifications run only after Store
                // succeeds. The inner catch turns one COM error into a warning, and the reload
                // below still runs.
                try
                {
                    ipJob.Store();
                    //log the update
                    var ipActivityType = ConfigurationCache.GetActivityType(Constants.ACTTYPE_UPDATE_PROPS);
                    if (ipActivityType != null)
                    {
                        ipJob.LogJobAction(ipActivityType, null, "");
                    }
                    JobUtilities.SendNotification(Constants.NOTIF_PROPS_UPDATED, m_ipApplication.CurrentDatabase, ipJob, null);

                    if (versionUpdated)
                    {
                        JobUtilities.LogJobAction(m_ipApplication.CurrentDatabase, ipJob,
                            Constants.ACTTYPE_UPDATE_VERSION, "", null);
                        JobUtilities.SendNotification(Constants.NOTIF_VERSION_UPDATED, m_ipApplication.CurrentDatabase,
                            ipJob, null);
                    }

                    OnJobUpdated?.Invoke(this, new JobUpdatedEventArgs());
                }
                catch (COMException ex)
                {
                    // For this one COM error code a warning using the InvalidColumn resource is
                    // shown. Every other COM error is rethrown to the outer catch.
                    if (ex.ErrorCode == -2147216083)
                    {
                        MessageBox.Show(this, Resources.InvalidColumn, Resources.Error, MessageBoxButtons.OK,
                            MessageBoxIcon.Warning);
                    }
                    else
                    {
                        throw;
                    }
                }

                // Reloading shows what the job now holds. It also fires the change handlers that
                // set the dirty flag, so the flag is cleared only after the reload.
                LoadJobInformation(ipJob);

                m_bIsDirty = false;
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        public void Undo()
        {
        }

        public void Redo()
        {
        }

        /// <summary>
        /// Must be called before SetJob, because LoadDatabase builds the lists and privilege flags
        /// that job loading reads.
        /// </summary>
        public void Attach(IJTXApplication ipApplication)
        {
            m_ipApplication = ipApplication;

            LoadDatabase();
        }

        public bool IsVisible => true;

        /// <summary>
        /// Clearing texts and selections fires the change handlers and sets the dirty flag, so the
        /// flag is reset last. The cached job is dropped, so Save and the click handlers must not
        /// run until a new job is set.
        /// </summary>
        private void ResetPanel()
        {
            Enabled = false;
            m_jobCache.CachedJob = null;

            label_aoiDefined.Text = "";
            label_createdByOn.Text = "";
            label_currentStepValue.Text = "";
            label_endedDate.Text = "";
            label_jobIDAndType.Text = "";
            label_jobStatus.Text = "";
            label_percComplete.Text = "";
            label_startedDate.Text = "";

            comboBox_jobOwner.SelectedIndex = -1;
            comboBox_status.SelectedIndex = -1;
            comboBox_priority.SelectedIndex = -1;
            comboDataWS.SelectedIndex = -1;
            textBox_jobName.Text = "";
            textBox_parentJob.Text = "";
            textBox_parentVersion.Text = "";
            textBox_version.Text = "";
            richTextBox_description.Text = "";
            assignmentTree.Text = "";

            m_bIsDirty = false;
        }

        /// <summary>
        /// The order matters. CanAssignJob fills the shown lists before LoadUserProperties reads
        /// them, LoadGeneralProperties sets m_bIsJobOwner before GetCanUpdate, and the version and
        /// workspace privileges are read before RefreshEnabledState. LoadVersionProperties runs
        /// after RefreshEnabledState, so in multi-database mode its version-button states win.
        /// </summary>
        private void LoadJobInformation(IJTXJob ipJob)
        {
            var canAssignJob = CanAssignJob(ipJob);
            // For example, a job with two holds and a user without the held-job privilege gives
            // underHold = true, which disables the assignment tree and the assign-to-self button.
            var underHold = ((IJTXJobHolds) ipJob).Holds.Count > 0 && !m_bCanUpdateHeldJob;
            
            assignmentTree.Enabled = canAssignJob && !underHold;
            cmdAssignToSelf.Enabled = canAssignJob && !underHold;

            LoadGeneralProperties(ipJob);
            LoadDateProperties(ipJob);
            LoadUserProperties(ipJob);
            LoadStatusProperties(ipJob);
            LoadDescriptionProperties(ipJob);

            // Computed here for LoadVersionProperties; RefreshEnabledState calls GetCanUpdate
            // again itself.
            var bCanUpdate = GetCanUpdate(ipJob, underHold);
            
            var privilegeList = ConfigurationCache.GetPrivileges();
            m_bHasManageVersion = privilegeList.Contains(Constants.PRIV_MANAGE_VERSION);
            m_bHasManageDataWS = privilegeList.Contains(Constants.PRIV_MANAGE_DATA_WORKSPACE);

            RefreshEnabledState(ipJob, underHold);
            LoadVersionProperties(ipJob, bCanUpdate);


            // There are 2 ways to determine the status of a job:
            // 1. Manually assign. This is the old way. This is what's called 'non-auto'
            // 2. Automatic assign. The job status is completely based on the workflow and steps
            // and therefore needs to be non-editable. This is 'auto'

            if (ConfigurationCache.AutoStatusAssign)
            {
                // In auto mode the read-only label replaces the combo.
                // LoadWorkflowStatusProperties fills the label from the combo's selection, so the
                // combo is still loaded while hidden.
                comboBox_status.Visible = false;
                label_jobStatus.Visible = true;
            }
            else
            {
                comboBox_status.Visible = true;
                label_jobStatus.Visible = false;
            }
        }

        /// <summary>
        /// True only when every condition holds: the user owns the job, or it is unassigned, or it
        /// is assigned to the current user (case-insensitive); it is not complete; it is not marked
        /// unavailable; the user has the update-properties privilege; and it is not held without
        /// override. For example, an owned, in-progress job with a hold and no override returns
        /// false.
        /// </summary>
        private bool GetCanUpdate(IJTXJob ipJob, bool bHoldNoOverride)
        {
            if ((m_bIsJobOwner || 
                 ipJob.AssignedType == jtxAssignmentType.jtxATNone ||
                 ConfigurationCache.GetCurrentSystemUser(false).Equals(ipJob.AssignedTo, StringComparison.OrdinalIgnoreCase)) &&
                ipJob.Stage != jtxJobStage.jtxJSComplete &&
                string.IsNullOrEmpty(((IJTXJob5)ipJob).UnavailableBy) &&
                m_bCanUpdateProperties)
            {
                return !bHoldNoOverride;
                
            }
            return false;
        }

        /// <summary>
        /// Determines whether controls on the form should be enabled or disabled based on job stage
        /// and held flag
        /// </summary>
        /// <param name="ipJob">current job</param>
        private void RefreshEnabledState(IJTXJob ipJob, bool bHoldNoOverride)
        {
            // The date pickers also require their checkbox, so an unchecked date stays locked even
            // when editing is allowed.
            var bCanUpdate = GetCanUpdate(ipJob, bHoldNoOverride);
            
            textBox_jobName.Enabled = bCanUpdate;
            richTextBox_description.Enabled = bCanUpdate;
            button_selectParentJob.Enabled = bCanUpdate;
            checkBox_hasStartDate.Enabled = bCanUpdate;
            checkBox_hasDueDate.Enabled = bCanUpdate;
            calendarCombo_startDate.Enabled = bCanUpdate && checkBox_hasStartDate.Checked;
            calendarCombo_dueDate.Enabled = bCanUpdate && checkBox_hasDueDate.Checked;
            comboBox_priority.Enabled = bCanUpdate;
            comboBox_status.Enabled = bCanUpdate;

            // The owner is governed by its own privilege rather than bCanUpdate, so a user may
            // change the owner of a job they otherwise cannot edit.
            comboBox_jobOwner.Enabled = ConfigurationCache.HasPrivilege(Constants.PRIV_CAN_CHANGE_JOB_OWNER) &&
                                        ipJob.Stage != jtxJobStage.jtxJSComplete &&
                                        string.IsNullOrEmpty(((IJTXJob5)ipJob).UnavailableBy) &&
                                        !bHoldNoOverride;

            // The null-conditional passes a null ID when the job has no active database.
            var bIsFeatureService = DatabaseUtilities.IsFeatureServiceDataWorkspace(Database,
                ((IJTXJob5)ipJob).ActiveDatabase?.DatabaseID);

            button_browseVersion.Enabled = bCanUpdate && m_bHasManageVersion && !bIsFeatureService;
            // The parent version can only be picked while the job's version does not yet exist.
            button_browseParentVersion.Enabled = (bCanUpdate && m_bHasManageVersion && !ipJob.VersionExists() && !bIsFeatureService);
            // The read-only text boxes follow their browse buttons, so they look disabled whenever
            // browsing is disabled.
            textBox_version.Enabled = button_browseVersion.Enabled;
            textBox_parentVersion.Enabled = button_browseParentVersion.Enabled;

            var wsConfig = ipJob.JobType as IJTXJobType2;
            // The data workspace also requires the job type to allow changing it.
            comboDataWS.Enabled = bCanUpdate && m_bHasManageDataWS && wsConfig.CanDataWorkspaceChange;
        }

        /// <summary>
        /// Returns whether the user may change the assignment and, as a side effect, rebuilds
        /// m_shownUserList and m_shownGroupList. A null, complete or unavailable job returns false
        /// before the lists are touched.
        /// </summary>
        private bool CanAssignJob(IJTXJob ipJob)
        {
            if (ipJob == null || ipJob.Stage == jtxJobStage.jtxJSComplete || !string.IsNullOrEmpty(((IJTXJob5)ipJob).UnavailableBy))
            {
                return false;
            }

            m_shownUserList.Clear();
            m_shownGroupList.Clear();

            // Assign-any wins outright: every user (by full name) and every group is offered.
            if (m_bCanAssignAnyJob)
            {
                foreach (var user in ConfigurationCache.GetUserList())
                {
                    m_shownUserList.Add(user.Value);
                }

                foreach (var group in ConfigurationCache.GetUserGroupList())
                {
                    m_shownGroupList.Add(group);
                }

                return true;
            }

            var bIsUserInvolved = false;
            var bIsOwnerOfGroup = false;
            var bIsUserInGroup = false;

            // Three cases are told apart: the job is assigned to the current user, or to another
            // user who shares one of the current user's groups, or to a group whose members
            // include the current user. The group-member check compares usernames exactly.
            if (ipJob.AssignedType == jtxAssignmentType.jtxATUser &&
                ipJob.AssignedTo.Equals(ConfigurationCache.GetCurrentJTXUser().UserName, StringComparison.OrdinalIgnoreCase))
            {
                bIsUserInvolved = true;
            }
            else if (ipJob.AssignedType == jtxAssignmentType.jtxATUser)
            {
                if (ConfigurationCache.GetUsersInUsersGroups().ContainsKey(ipJob.AssignedTo))
                {
                    bIsUserInGroup = true;
                }
            }
            else if (ipJob.AssignedType == jtxAssignmentType.jtxATGroup)
            {
                var group = m_ipApplication.CurrentDatabase.ConfigurationManager.GetUserGroup(ipJob.AssignedTo);
                if (group != null)
                {
                    var users = group.Users;
                    var usersCount = users.Count;
                    var sUserName = ConfigurationCache.GetCurrentSystemUser(false);
                    for (var i = 0; !bIsOwnerOfGroup && i < usersCount; ++i)
                    {
                        if (users[i].UserName == sUserName)
                        {
                            bIsOwnerOfGroup = true;
                        }
                    }
                }
            }

            // The group privilege is checked before the individual one, so a user holding both
            // follows the group rules only.
            if (m_bHasGroupJobAssign)
            {
                if (bIsUserInvolved || bIsUserInGroup || bIsOwnerOfGroup)
                {
                    foreach (var group in ConfigurationCache.GetMyGroups())
                    {
                        m_shownGroupList.Add(group);
                    }

                    foreach (var user in ConfigurationCache.GetUsersInMyGroups())
                    {
                        m_shownUserList.Add(user.Value);
                    }

                    return true;
                }
            }
            else if (m_bHasIndividualJobAssign)
            {
                //  if current user is the user assigned job (and manager has only the individual privilege)
                if (ipJob.AssignedType == jtxAssignmentType.jtxATUser && bIsUserInvolved)
                {
                    foreach (var group in ConfigurationCache.GetMyGroups())
                    {
                        m_shownGroupList.Add(group);
                    }

                    m_shownUserList.Add(ConfigurationCache.GetCurrentJTXUser().FullName);

                    return true;
                }
                if (ipJob.AssignedType == jtxAssignmentType.jtxATGroup && bIsOwnerOfGroup)
                {
                    m_shownGroupList.Add(ipJob.AssignedTo);
                    m_shownUserList.Add(ConfigurationCache.GetCurrentJTXUser().FullName);

                    return true;
                }
            }
            else
            {
                //  Don't have permissions to change the assignments.  Show the
                //  assigned group or user.
                switch (ipJob.AssignedType)
                {
                    case jtxAssignmentType.jtxATUser:
                    {
                        m_shownUserList.Add(ConfigurationCache.GetFullnameFromUsername(ipJob.AssignedTo));
                        break;
                    }
                    case jtxAssignmentType.jtxATGroup:
                    {
                        m_shownGroupList.Add(ipJob.AssignedTo);
                        break;
                    }
                    case jtxAssignmentType.jtxATNone:
                    {
                        break;
                    }
                }

                // The owner is added once; when the owner is also the assigned user, no duplicate
                // is added.
                if (!m_shownUserList.Contains(ConfigurationCache.GetFullnameFromUsername(ipJob.OwnedBy)))
                {
                    m_shownUserList.Add(ConfigurationCache.GetFullnameFromUsername(ipJob.OwnedBy));
                }
            }
            // Reached when no privilege path allowed assignment; the lists still hold the entries
            // the tree should display.
            return false;
        }

        /// <summary>
        /// Does nothing when there is no current database, which leaves the shown lists null. The
        /// pending-days labels change visibility only when the property exists, and only the exact
        /// text TRUE (any case) turns them on.
        /// </summary>
        private void LoadDatabase()
        {
            if (m_ipApplication.CurrentDatabase != null)
            {
                m_shownGroupList = new List<string>();
                m_shownUserList = new List<string>();

                PopulatePriorityList(m_ipApplication.CurrentDatabase);
                PopulateStatusList(m_ipApplication.CurrentDatabase);

                var privileges = ConfigurationCache.GetPrivileges();
                m_bHasIndividualJobAssign = privileges.Contains(Constants.PRIV_INDIVIDUAL_JOB_ASSIGN);
                m_bHasGroupJobAssign = privileges.Contains(Constants.PRIV_GROUP_JOB_ASSIGN);
                m_bCanAssignAnyJob = privileges.Contains(Constants.PRIV_ASSIGN_ANY_JOB);
                m_bCanUpdateProperties = privileges.Contains(Constants.PRIV_UPDATE_PROPS);
                m_bCanUpdateHeldJob = privileges.Contains(Constants.PRIV_CAN_UPDATE_PROPS_FOR_HELD_JOBS);

                var ipConfigProperities = m_ipApplication.CurrentDatabase.ConfigurationManager as IJTXConfigurationProperties;
                if (ipConfigProperities.PropertyExists(Constants.JTX_PROPERTY_SHOW_PENDING_DAYS))
                {
                    m_bShowPending = ipConfigProperities.GetProperty(Constants.JTX_PROPERTY_SHOW_PENDING_DAYS)
                        .Equals("TRUE", StringComparison.OrdinalIgnoreCase);
                    label_PendingCaption.Visible = m_bShowPending;
                    label_Pending.Visible = m_bShowPending;
                }

                if (ipConfigProperities.PropertyExists(Constants.JTX_PROPERTY_PENDING_DAYS_USE_HOLDS))
                {
                    m_bPendingUseHolds = ipConfigProperities.GetProperty(Constants.JTX_PROPERTY_PENDING_DAYS_USE_HOLDS)
                        .Equals("TRUE", StringComparison.OrdinalIgnoreCase);
                }
            }
        }

        /// <summary>
        /// Fills the header labels, the name, the parent job and the owner combo. The creator is
        /// shown by full name when the user list has the username, else by the raw username; the
        /// created-by format is chosen by whether CreatedDate is NullDate.
        /// </summary>
        private void LoadGeneralProperties(IJTXJob ipJob)
        {
            var ipJob2 = ipJob as IJTXJob2;
            
            var sUserNames = ConfigurationCache.GetUserList();
            var sCreatedBy = sUserNames.ContainsKey(ipJob.CreatedBy) ? sUserNames[ipJob.CreatedBy] : ipJob.CreatedBy;
            label_jobIDAndType.Text = string.Format(Resources.JobIDsPlaceholder, ipJob.ID.ToString(),
                ipJob.JobType.Name);

            var createdString = "";
            if (ipJob2.CreatedDate == Constants.NullDate)
            {
                createdString = Resources.CreatedByPlaceholder;
            }
            else
            {
                createdString = Resources.CreatedByPlaceholder2;
            }
            var localCreatedDate = ipJob2.CreatedDate.ToLocalTime();
            label_createdByOn.Text = string.Format(createdString, sCreatedBy, localCreatedDate.ToShortDateString(), localCreatedDate.ToShortTimeString());
            textBox_jobName.Text = ipJob.Name;

            // The Tag is always an int, because Save unboxes it with a direct cast.
            if (ipJob.ParentJob == 0)
            {
                textBox_parentJob.Text = "";
                textBox_parentJob.Tag = 0;
            }
            else
            {
                // A parent that cannot be loaded is shown as no parent, and a later Save writes 0.
                var ipParentJob = JobUtilities.LoadJob(m_ipApplication.CurrentDatabase, ipJob.ParentJob);
                if (ipParentJob != null)
                {
                    textBox_parentJob.Text = ipParentJob.Name;
                    textBox_parentJob.Tag = ipParentJob.ID;
                }
                else
                {
                    textBox_parentJob.Text = "";
                    textBox_parentJob.Tag = 0;
                }
            }

            // The combo is sorted, so the owner's index is looked up with FindStringExact after
            // all users are added. An owner missing from the user list gets the UnknownUser
            // resource appended and selected.
            comboBox_jobOwner.Items.Clear();
            var sOwnerFullName = ConfigurationCache.GetFullnameFromUsername(ipJob.OwnedBy);
            var index = -1;
            var users = ConfigurationCache.GetUsers();
            if (users != null)
            {
                foreach (var user in users.Values)
                {
                    if (user.FullName != null)
                    {
                        comboBox_jobOwner.Items.Add(user.FullName);
                    }
                }
            }
            
            index = comboBox_jobOwner.FindStringExact(sOwnerFullName);
            if (index < 0)
            {
                index = comboBox_jobOwner.Items.Add(Resources.UnknownUser);
            }
            comboBox_jobOwner.SelectedIndex = index;
            // This comparison is case-sensitive, unlike the assignee comparison in GetCanUpdate.
            m_bIsJobOwner = (ipJob.OwnedBy == ConfigurationCache.GetCurrentSystemUser(false));
        }

        /// <summary>
        /// Each checkbox is set before its date value, because the checkbox handler resets the
        /// date; the assignment on the next line overwrites that default. Setting Value also raises
        /// ValueChanged before the m_dt field is updated, which can adjust the other date and set
        /// the dirty flag; RefreshJob and Save clear the flag afterwards. A missing date shows
        /// today with the box unchecked.
        /// </summary>
        private void LoadDateProperties(IJTXJob ipJob)
        {
            var emptyDate = Constants.NullDate;

            checkBox_hasStartDate.Checked = !(ipJob.StartDate.Date == emptyDate);
            calendarCombo_startDate.Enabled = checkBox_hasStartDate.Checked;
            calendarCombo_startDate.Value = ipJob.StartDate.Date == emptyDate ? DateTime.Now : ipJob.StartDate;
            m_dtCurrentStartDate = (DateTime)calendarCombo_startDate.Value;
            checkBox_hasDueDate.Checked = !(ipJob.DueDate.Date == emptyDate);
            calendarCombo_dueDate.Enabled = checkBox_hasDueDate.Checked;
            calendarCombo_dueDate.Value = ipJob.DueDate.Date == emptyDate ? DateTime.Now : ipJob.DueDate;
            m_dtCurrentDueDate = (DateTime)calendarCombo_dueDate.Value;
            label_startedDate.Text = (ipJob.StartedDate.Date == emptyDate ? "" : ipJob.StartedDate.ToLocalTime().ToShortDateString());
            label_endedDate.Text = (ipJob.EndDate.Date == emptyDate ? "" : ipJob.EndDate.ToLocalTime().ToShortDateString());
            
            // When pending days are not shown, the label keeps its previous text.
            if (m_bShowPending)
                label_Pending.Text = ((IJTXJob4) ipJob).GetPendingDays(m_bPendingUseHolds).ToString();
        }

        /// <summary>
        /// Relies on CanAssignJob having just rebuilt the shown lists for this job.
        /// </summary>
        private void LoadUserProperties(IJTXJob ipJob)
        {
            assignmentTree.LoadItems(m_shownUserList, m_shownGroupList);
            assignmentTree.SetAssignment(ipJob.AssignedType, ipJob.AssignedTo);
        }

        /// <summary>
        /// In multi-database mode the combo is rebuilt with a WSObject wrapping null first, which
        /// the selection handler treats as the local workspace. Setting SelectedIndex and
        /// SelectedItem raises comboDataWS_SelectedIndexChanged, which calls SetActiveDatabase on
        /// the cached job and marks the panel dirty; the active database is read beforehand, so the
        /// final selection restores it.
        /// </summary>
        private void LoadVersionProperties(IJTXJob ipJob, bool bCanUpdate)
        {
            // if the manager is in multi-user mode, load the databases in the combo box
            // otherwise just show the version and parent version
            var ipMultiUserManager = (IJTXDatabase2)m_ipApplication.CurrentDatabase;
            if (ipMultiUserManager.SupportsMultipleDatabases)
            {
                var ipActiveDatabaseName = ((IJTXJob2)m_jobCache.CachedJob).ActiveDatabase;
                var ipAllDatabases = ipMultiUserManager.GetDataWorkspaceNames(null);

                comboDataWS.Items.Clear();
                comboDataWS.Sorted = true;
                comboDataWS.Items.Add(new WSObject(null));
                comboDataWS.SelectedIndex = 0;
                WSObject selectedItem = null;
                for (var i = 0; i < ipAllDatabases.Count; i++)
                {
                    var newWSObject = new WSObject(ipAllDatabases[i]);
                    comboDataWS.Items.Add(newWSObject);
                    // IDs are compared as strings, so any ID type with a stable ToString matches.
                    if (ipActiveDatabaseName != null && ipActiveDatabaseName.DatabaseID.ToString() == ipAllDatabases[i].DatabaseID.ToString())
                    {
                        selectedItem = newWSObject;
                    }
                }

                var isFeatureService = false;
                if (ipActiveDatabaseName != null)
                {
                    comboDataWS.SelectedItem = selectedItem;
                    isFeatureService = DatabaseUtilities.IsFeatureServiceDataWorkspace((IJTXDatabase)ipMultiUserManager, ipActiveDatabaseName.DatabaseID);
                }

                //   Disable branch versioning if current data workspace is hosted feature service
                button_browseVersion.Enabled = bCanUpdate && m_bHasManageVersion && ((IJTXJob2)m_jobCache.CachedJob).ActiveDatabase != null && !isFeatureService;
                // The parent version stays locked once the job's version exists, and both buttons
                // need an active database.
                button_browseParentVersion.Enabled = bCanUpdate && m_bHasManageVersion && !ipJob.VersionExists() && ((IJTXJob2)m_jobCache.CachedJob).ActiveDatabase != null && !isFeatureService;
            }
            else
            {
                // With a single database there is no workspace to choose, so the combo stays
                // disabled.
                comboDataWS.Enabled = false;
            }

            // The placeholder shown here is the same text Save checks for, so the placeholder is
            // never stored as a version name.
            if (ipJob.VersionExists())
            {
                textBox_version.Text = ipJob.VersionName;
            }
            else
            {
                textBox_version.Text = Resources.VersionNotExist;
            }

            textBox_parentVersion.Text = ipJob.ParentVersion;
        }

        /// <summary>
        /// A priority value missing from the sorted list gives IndexOfKey -1, which clears the
        /// selection. Any exception also clears it instead of stopping the load.
        /// </summary>
        private void LoadStatusProperties(IJTXJob ipJob)
        {
            try
            {
                // need to assign to the status via the combo index
                if (ipJob.Priority != null && m_prioritiesSortedByPriority != null)
                {
                    comboBox_priority.SelectedIndex = m_prioritiesSortedByPriority.IndexOfKey(ipJob.Priority.Value);
                }
                else
                {
                    comboBox_priority.SelectedIndex = -1;
                }
            }
            catch (Exception)
            {
                comboBox_priority.SelectedIndex = -1;
            }

            LoadWorkflowStatusProperties(ipJob);

            // The label turns green when the job has a non-empty extent, otherwise red.
            var ipJob7 = (IJTXJob7)ipJob;
            var ipGeometry = ipJob7.LOIExtent;
            if (ipGeometry != null && !ipGeometry.IsEmpty)
            {
                label_aoiDefined.Text = Resources.LOIDefined;
                label_aoiDefined.Appearance.ForeColor = Color.Green;
            }
            else
            {
                label_aoiDefined.Text = Resources.LOINotDefined;
                label_aoiDefined.Appearance.ForeColor = Color.Red;
            }
        }

        /// <summary>
        /// Also called from RefreshWorkflowInfo. Status lookup works like priority: a missing ID or
        /// an exception clears the selection, and the status label copies whatever ends up
        /// selected.
        /// </summary>
        private void LoadWorkflowStatusProperties(IJTXJob ipJob)
        {
            try
            {
                // need to assign to the status via the combo index
                if (ipJob.Status != null && m_statusList != null)
                {
                    comboBox_status.SelectedIndex = m_statusList.IndexOfKey(ipJob.Status.ID);
                }
                else
                {
                    comboBox_status.SelectedIndex = -1;
                }
            }
            catch (Exception)
            {
                comboBox_status.SelectedIndex = -1;
            }

            if (comboBox_status.SelectedItem != null)
            {
                label_jobStatus.Text = comboBox_status.SelectedItem.ToString();
            }
            else
            {
                label_jobStatus.Text = "";
            }

            var wfConfig = ipJob as IJTXWorkflowConfiguration;
            var wfExec = ipJob as IJTXWorkflowExecution;
            var ipWorkflowManager = m_ipApplication.CurrentDatabase;

            var showStepPercentTool = ConfigurationCache.ShowStepPercent;
            var ipCurrentSteps = wfExec.GetCurrentSteps();
            label_currentStepValue.Text = "";
            // Step names are joined with commas. With the percent option on, two current steps at
            // 50 and 0 percent read "A (50% X),B (0% X)", where X is Resources.Complete.
            foreach (var lngStepID in ipCurrentSteps)
            {
                var ipStepInstance = wfConfig.GetStep(lngStepID);
                var ipStepType = ipStepInstance as IJTXStepType;
                var ipStep2 = (IJTXStep2)ipStepInstance;

                if (label_currentStepValue.Text.Length > 0)
                {
                    label_currentStepValue.Text += ",";
                }
                var sStepType = ipStepType.Name;
                if (showStepPercentTool)
                    sStepType += $" ({ipStep2.StepPercComplete}% {Resources.Complete})";

                label_currentStepValue.Text += sStepType;
            }
            // Percentage comes from the cached job, not the passed one, rounded to a whole number
            // with Math.Round's default rounding, so 66.6 shows 67 and 2.5 shows 2.
            label_percComplete.Text = string.Format(Resources.PercComplete, Math.Round((m_jobCache.CachedJob as IJTXJob2).PercentageComplete, 0).ToString());
        }

        private void LoadDescriptionProperties(IJTXJob ipJob)
        {
            richTextBox_description.Text = ipJob.Description;
        }

        /// <summary>
        /// The names are added in the list's sorted order, which keeps combo indexes aligned with
        /// the IndexOfKey lookups in LoadStatusProperties.
        /// </summary>
        private void PopulatePriorityList(IJTXDatabase ipDatabase)
        {
            if (ipDatabase != null)
            {
                m_prioritiesSortedByPriority = ConfigurationCache.GetPrioritiesSortedByPriority();
                
                comboBox_priority.Items.Clear();
                foreach (var ipPriorityConfig in m_prioritiesSortedByPriority.Values)
                {
                    comboBox_priority.Items.Add(ipPriorityConfig.Name);
                }
            }
        }

        /// <summary>
        /// Each status is wrapped in a StatusEntry so that Save can read the status object back
        /// from the selected item.
        /// </summary>
        private void PopulateStatusList(IJTXDatabase ipDatabase)
        {
            if (ipDatabase != null)
            {
                comboBox_status.Items.Clear();
                m_statusList = ConfigurationCache.GetDatabaseStatuses();

                if (m_statusList != null)
                {
                    foreach (var ipStatus in m_statusList.Values)
                    {
                        comboBox_status.Items.Add(new StatusEntry(ipStatus));
                    }
                }
            }
        }

        /// <summary>
        /// Opens the manage-versions dialog on the top-level workspace of the job's active
        /// database. A non-empty result fills both text boxes, locks the parent-version button and
        /// marks the panel dirty; nothing is stored until Save. A job with no active database fails
        /// on the ID access, and that failure is shown in the message box like any other.
        /// </summary>
        private void button_browseVersion_Click(object sender, EventArgs e)
        {
            try
            {
                var ipCurrentDB = m_ipApplication.CurrentDatabase as IJTXDatabase2;
                var ipActiveDatabaseName = m_jobCache.CachedJob as IJTXJob2;
                var ipDatabaseName = ipActiveDatabaseName.ActiveDatabase;
                var topLevelWorkspace = ipCurrentDB.GetDataWorkspace(ipDatabaseName.DatabaseID, "");

                //manage versions
                var haveCreatePriv = ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_CREATE_VERSION);
                var promptVersion = new promptManageVersions(m_ipApplication.CurrentDatabase, topLevelWorkspace, haveCreatePriv);
                promptVersion.Job = m_jobCache.CachedJob;
                promptVersion.ShowDialog();

                if (!string.IsNullOrEmpty(promptVersion.Version))
                {
                    textBox_version.Text = promptVersion.Version;
                    textBox_parentVersion.Text = promptVersion.ParentVersion;
                    button_browseParentVersion.Enabled = false;
                    m_bIsDirty = true;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, Resources.VersionError, MessageBoxButtons.OK, MessageBoxIcon.Stop);
                
            }
        }

        private void button_browseParentVersion_Click(object sender, EventArgs e)
        {
            //  Note that this does not repopulate the parent if no database name choice is made,
            //  which shouldn't be a problem, because that version list wasn't changed.

            var ipCurrentDB = m_ipApplication.CurrentDatabase as IJTXDatabase2;
            var ipActiveDatabaseName = m_jobCache.CachedJob as IJTXJob2;
            var ipDatabaseName = ipActiveDatabaseName.ActiveDatabase;
            var ipTopLevelWorkspace = ipCurrentDB.GetDataWorkspace(ipDatabaseName.DatabaseID, "") as IVersionedWorkspace;

            // The dialog lists the versions of the active database's top-level workspace, and only
            // the text box changes; Save writes it to the job.
            var dlgSelectVersion = new promptSelectVersion(ipTopLevelWorkspace.Versions);
            if (DialogResult.OK == dlgSelectVersion.ShowDialog())
            {
                textBox_parentVersion.Text = dlgSelectVersion.Version;
                m_bIsDirty = true;
            }
        }

        /// <summary>
        /// The Tag gets the parsed ID even when that job cannot be loaded, and the text then shows
        /// the raw ID. Text that does not parse as an int resets to no parent. The panel is marked
        /// dirty whenever the dialog returns OK.
        /// </summary>
        private void button_selectParentJob_Click(object sender, EventArgs e)
        {
            var dlgParentJobID = new promptSelectParentJob(m_ipApplication.CurrentDatabase, m_jobCache.CachedJob);
            if (dlgParentJobID.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    var parentID = int.Parse(dlgParentJobID.ParentJobID);
                    var newParent = JobUtilities.LoadJob(m_ipApplication.CurrentDatabase, parentID);
                    textBox_parentJob.Tag = parentID;
                    if (newParent != null)
                    {
                        textBox_parentJob.Text = newParent.Name;
                    }
                    else
                    {
                        textBox_parentJob.Text = dlgParentJobID.ParentJobID.ToString();
                    }
                }
                catch (Exception)
                {
                    textBox_parentJob.Text = "";
                    textBox_parentJob.Tag = 0;
                }
                
                m_bIsDirty = true;
            }
        }

        /// <summary>
        /// Checking the box resets the date to today, which raises ValueChanged and may move the
        /// due date forward. Unchecking keeps the value but disables the picker, and Save then
        /// writes NullDate.
        /// </summary>
        private void checkBox_hasStartDate_CheckedChanged(object sender, EventArgs e)
        {
            calendarCombo_startDate.Enabled = checkBox_hasStartDate.Checked;
            if (checkBox_hasStartDate.Checked)
            {
                calendarCombo_startDate.Value = DateTime.Today;
            }
            m_bIsDirty = true;
        }

        /// <summary>
        /// A newly enabled due date starts at the start date when one is set, so it never begins
        /// before the start date.
        /// </summary>
        private void checkBox_hasDueDate_CheckedChanged(object sender, EventArgs e)
        {
            calendarCombo_dueDate.Enabled = checkBox_hasDueDate.Checked;
            if (checkBox_hasDueDate.Checked)
            {
                if (checkBox_hasStartDate.Checked)
                {
                    calendarCombo_dueDate.Value = calendarCombo_startDate.Value;
                }
                else
                {
                    calendarCombo_dueDate.Value = DateTime.Today;
                }
            }
            m_bIsDirty = true;
        }

        /// <summary>
        /// Changes of time only are ignored. A start date later than the due date moves the due
        /// date up to match; for example, a due date of the 10th with start set to the 12th makes
        /// both the 12th. Only this adjustment needs the start checkbox checked.
        /// </summary>
        private void calendarCombo_startDate_ValueChanged(object sender, EventArgs e)
        {
            if (m_dtCurrentStartDate.Date == ((DateTime)calendarCombo_startDate.Value).Date)
            {
                return;
            }

            if (((DateTime)calendarCombo_startDate.Value) > (DateTime)calendarCombo_dueDate.Value && checkBox_hasStartDate.Checked)
            {
                calendarCombo_dueDate.Value = calendarCombo_startDate.Value;
            }
            m_bIsDirty = true;
            m_dtCurrentStartDate = (DateTime)calendarCombo_startDate.Value;

            //  focus must be moved off of the calendar or old date gets reloaded under 2015 versions of UWT
            Focus();
        }

        /// <summary>
        /// Mirror of the start-date handler: a due date earlier than the start date pulls the start
        /// date back to match.
        /// </summary>
        private void calendarCombo_dueDate_ValueChanged(object sender, EventArgs e)
        {
            if (m_dtCurrentDueDate.Date == ((DateTime)calendarCombo_dueDate.Value).Date)
            {
                return;
            }
            if (((DateTime)calendarCombo_dueDate.Value) < (DateTime)calendarCombo_startDate.Value && checkBox_hasDueDate.Checked)
            {
                calendarCombo_startDate.Value = calendarCombo_dueDate.Value;
            }
            m_bIsDirty = true;
            m_dtCurrentDueDate = (DateTime)calendarCombo_dueDate.Value;

            //  focus must be moved off of the calendar or old date gets reloaded under 2015 versions of UWT
            Focus();
        }

        /// <summary>
        /// Applies the chosen workspace to the cached job at once through SetActiveDatabase, and
        /// shows that workspace's version and parent version; the null-named entry switches to the
        /// local workspace. It then recomputes the version-button states for the new workspace.
        /// </summary>
        private void comboDataWS_SelectedIndexChanged(object sender, EventArgs e)
        {
            var cbSender = (ComboBox)sender;
            if (cbSender.SelectedItem == null)
            {
                return;
            }

            var wsName = ((WSObject)cbSender.SelectedItem).Name;
            var ipJob2 = m_jobCache.CachedJob as IJTXJob2;

            if (wsName != null)
            {
                ipJob2.SetActiveDatabase(wsName.DatabaseID);

                // tell the job about the new workspace...
                if (ipJob2.VersionExists())
                {
                    textBox_version.Text = ipJob2.VersionName;
                }
                else
                {
                    textBox_version.Text = Resources.VersionNotExist;
                }
                textBox_parentVersion.Text = ipJob2.ParentVersion;
                
                m_bIsDirty = true;
            }
            else
            {
                // if the selection is nothing, that means use the local workspace...
                ipJob2.SetActiveDatabase("");
                textBox_parentVersion.Text = "";
                textBox_version.Text = Resources.VersionNotExist;
                m_bIsDirty = true;
            }

            var job = m_jobCache.CachedJob;
            // These are the same ownership, stage, availability and privilege conditions as
            // GetCanUpdate, computed inline.
            var bCanUpdate = ((m_bIsJobOwner ||
                               job.AssignedType == jtxAssignmentType.jtxATNone ||
                               ConfigurationCache.GetCurrentSystemUser(false).Equals(job.AssignedTo, StringComparison.OrdinalIgnoreCase)) &&
                              job.Stage != jtxJobStage.jtxJSComplete &&
                              string.IsNullOrEmpty(((IJTXJob5)job).UnavailableBy) &&
                              m_bCanUpdateProperties);
            // The selected workspace's ID decides whether version browsing is offered; the local
            // entry passes null.
            var bIsFeatureService = DatabaseUtilities.IsFeatureServiceDataWorkspace(Database, wsName?.DatabaseID);

            button_browseVersion.Enabled = bCanUpdate && m_bHasManageVersion && ((IJTXJob2)job).ActiveDatabase != null && !bIsFeatureService;
            button_browseParentVersion.Enabled = bCanUpdate && m_bHasManageVersion && !job.VersionExists() && ((IJTXJob2)job).ActiveDatabase != null && !bIsFeatureService;
        }

        private void textBox_jobName_TextChanged(object sender, EventArgs e)
        {
            m_bIsDirty = true;
        }

        private void comboBox_priority_SelectedIndexChanged(object sender, EventArgs e)
        {
            m_bIsDirty = true;
        }

        private void comboBox_assignment_SelectedIndexChanged(object sender, EventArgs e)
        {
            m_bIsDirty = true;
        }

        private void comboBox_status_SelectedIndexChanged(object sender, EventArgs e)
        {
            // In auto mode the status combo only changes through loads, so a change there is not
            // treated as a user edit.
            if (!ConfigurationCache.AutoStatusAssign)
            {
                m_bIsDirty = true;
            }
        }

        private void richTextBox_description_TextChanged(object sender, EventArgs e)
        {
            m_bIsDirty = true;
        }

        private void comboBox_jobOwner_SelectedIndexChanged(object sender, EventArgs e)
        {
            m_bIsDirty = true;
        }

        /// <summary>
        /// Disabled until a job arrives. The pickers are set to the current moment so their idea of
        /// today is correct on first display.
        /// </summary>
        private void subpanelProperties_Load(object sender, EventArgs e)
        {
            Enabled = false;
            
            //  the first time the control is loaded, we need to refresh 
            //  the value of 'today' to be the current day
            calendarCombo_startDate.Value = DateTime.Now;
            calendarCombo_dueDate.Value = DateTime.Now;
        }

        private void subpanelProperties_VisibleChanged(object sender, EventArgs e)
        {
            // A reload only happens when there are no unsaved edits, so switching away and back
            // keeps the user's changes. It relies on RefreshJob having skipped loading while the
            // panel was hidden.
            if (Visible && !m_bIsDirty && !Disposing && m_jobCache != null && m_jobCache.IsJobCached)
            {
                // we need to reload the job
                RefreshJob();
            }
        }

        /// <summary>
        /// The owner change is committed on selection and focus moves to the parent control.
        /// </summary>
        private void comboBox_jobOwner_SelectionChangeCommitted(object sender, EventArgs e)
        {
            // remove focus from the combo box
            comboBox_jobOwner.Parent.Focus();
        }

        /// <summary>
        /// Raised by the assignment tree on any change the user makes.
        /// </summary>
        private void assignmentTree_AssignmentChanged()
        {
            m_bIsDirty = true;
        }

        /// <summary>
        /// Saves at once, without Save: only the assignment fields are written, with the
        /// manual-assignment log and notification sent before Store, then the update log,
        /// notification and OnJobUpdated. Other pending edits stay in the controls and the dirty
        /// flag is left as it was. Nothing happens when the job is already assigned to the current
        /// user.
        /// </summary>
        private void cmdAssignToSelf_Click(object sender, EventArgs e)
        {
            if ((assignmentTree.AssignmentType != jtxAssignmentType.jtxATUser) || (assignmentTree.AssignedTo != ConfigurationCache.GetCurrentSystemUser(false)))
            {
                assignmentTree.SetAssignment(jtxAssignmentType.jtxATUser, ConfigurationCache.GetCurrentSystemUser(false));
                //save immediately

                var ipJob = m_jobCache.CachedJob;
                ipJob.AssignedType = jtxAssignmentType.jtxATUser;
                ipJob.AssignedTo = ConfigurationCache.GetCurrentSystemUser(false);
                var activityType = ConfigurationCache.GetActivityType(Constants.ACTTYPE_ASSIGN_JOB);
                if (activityType != null)
                {
                    IPropertySet propSet = new PropertySetClass();
                    propSet.SetProperty(Constants.OVERRIDE_ASSIGNED_MODE, Constants.OVERRIDE_ASSIGNED_MODE_MANU);
                    ipJob.LogJobAction(activityType, propSet, "");
                }
                JTXUtilities.SendNotification(Constants.NOTIF_JOB_ASSIGNED, m_ipApplication.CurrentDatabase, ipJob, null);
                ipJob.Store();

                //log the update
                var ipActivityType = ConfigurationCache.GetActivityType(Constants.ACTTYPE_UPDATE_PROPS);
                if (ipActivityType != null)
                {
                    ipJob.LogJobAction(ipActivityType, null, "");
                }
                JTXUtilities.SendNotification(Constants.NOTIF_PROPS_UPDATED, m_ipApplication.CurrentDatabase, ipJob, null);

                OnJobUpdated?.Invoke(this, new JobUpdatedEventArgs());

                //update the panel
                var canAssignJob = CanAssignJob(ipJob);
                var underHold = ((IJTXJobHolds) ipJob).Holds.Count > 0 && !m_bCanUpdateHeldJob;

                assignmentTree.Enabled = canAssignJob && !underHold;
                cmdAssignToSelf.Enabled = canAssignJob && !underHold;

                RefreshEnabledState(ipJob, underHold);
            }
        }

        public event OnJobUpdatedEventHandler OnJobUpdated;
        public event OnJobInvalidatedEventHandler OnJobInvalidated;

        /// <summary>
        /// A null job is ignored, and any exception is swallowed, so a failed refresh leaves the
        /// previous status and step text in place.
        /// </summary>
        public void RefreshWorkflowInfo(IJTXJob pJob)
        {
            try
            {
                if (pJob != null)
                {
                    LoadWorkflowStatusProperties(pJob);
                }
            }
            catch
            {
            }
        }

        /// <summary>
        /// Disposes the designer container, and with it the tooltip, before the base control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds and lays out the controls, taking sizes, positions and texts from the resource
        /// manager. The change handlers are wired here, so they also fire during programmatic
        /// loads, which is why loads clear the dirty flag afterwards. Both date checkboxes start
        /// checked, and the tabs run info, dates, data workspace, description.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            var resources = new ComponentResourceManager(typeof(subpanelProperties));
            var appearance1 = new Infragistics.Win.Appearance();
            var appearance2 = new Infragistics.Win.Appearance();
            var appearance3 = new Infragistics.Win.Appearance();
            var appearance4 = new Infragistics.Win.Appearance();
            var appearance5 = new Infragistics.Win.Appearance();
            var appearance6 = new Infragistics.Win.Appearance();
            var appearance7 = new Infragistics.Win.Appearance();
            var appearance8 = new Infragistics.Win.Appearance();
            var appearance9 = new Infragistics.Win.Appearance();
            var appearance10 = new Infragistics.Win.Appearance();
            var appearance11 = new Infragistics.Win.Appearance();
            var appearance12 = new Infragistics.Win.Appearance();
            var appearance13 = new Infragistics.Win.Appearance();
            var appearance14 = new Infragistics.Win.Appearance();
            var appearance15 = new Infragistics.Win.Appearance();
            var appearance16 = new Infragistics.Win.Appearance();
            var appearance17 = new Infragistics.Win.Appearance();
            var appearance18 = new Infragistics.Win.Appearance();
            var appearance19 = new Infragistics.Win.Appearance();
            var appearance20 = new Infragistics.Win.Appearance();
            var dateButton1 = new DateButton();
            var dateButton2 = new DateButton();
            var appearance21 = new Infragistics.Win.Appearance();
            var appearance22 = new Infragistics.Win.Appearance();
            var appearance23 = new Infragistics.Win.Appearance();
            comboBox_jobOwner = new ComboBox();
            comboBox_priority = new ComboBox();
            ultraLabel4 = new UltraLabel();
            ultraLabel12 = new UltraLabel();
            ultraLabel14 = new UltraLabel();
            ultraLabel3 = new UltraLabel();
            button_selectParentJob = new Button();
            textBox_parentJob = new TextBox();
            textBox_jobName = new TextBox();
            label_endedDate = new UltraLabel();
            label_startedDate = new UltraLabel();
            ultraLabel8 = new UltraLabel();
            ultraLabel7 = new UltraLabel();
            ultraLabel6 = new UltraLabel();
            ultraLabel5 = new UltraLabel();
            checkBox_hasDueDate = new UltraCheckEditor();
            checkBox_hasStartDate = new UltraCheckEditor();
            button_browseParentVersion = new Button();
            button_browseVersion = new Button();
            textBox_parentVersion = new TextBox();
            ultraLabel11 = new UltraLabel();
            ultraLabel15 = new UltraLabel();
            ultraLabel10 = new UltraLabel();
            comboDataWS = new ComboBox();
            textBox_version = new TextBox();
            label_percComplete = new UltraLabel();
            comboBox_status = new ComboBox();
            label_aoiDefined = new UltraLabel();
            ultraLabel16 = new UltraLabel();
            ultraLabel13 = new UltraLabel();
            richTextBox_description = new RichTextBox();
            label_createdByOn = new UltraLabel();
            label_jobIDAndType = new UltraLabel();
            groupBox1 = new GroupBox();
            tabControl_jobProperties = new TabControl();
            tabPage_info = new TabPage();
            cmdAssignToSelf = new Button();
            assignmentTree = new JobAssignmentTreeDropDown();
            ultraLabel1 = new UltraLabel();
            tabPage_dates = new TabPage();
            calendarCombo_dueDate = new UltraCalendarCombo();
            calendarCombo_startDate = new UltraCalendarCombo();
            label_Pending = new UltraLabel();
            label_PendingCaption = new UltraLabel();
            tabPage_dataWorkspace = new TabPage();
            tabPage_description = new TabPage();
            groupBox3 = new GroupBox();
            label_currentStepValue = new System.Windows.Forms.Label();
            label_jobStatus = new UltraLabel();
            toolTip = new System.Windows.Forms.ToolTip(components);
            ((ISupportInitialize)checkBox_hasDueDate).BeginInit();
            ((ISupportInitialize)checkBox_hasStartDate).BeginInit();
            groupBox1.SuspendLayout();
            tabControl_jobProperties.SuspendLayout();
            tabPage_info.SuspendLayout();
            tabPage_dates.SuspendLayout();
            ((ISupportInitialize)calendarCombo_dueDate).BeginInit();
            ((ISupportInitialize)calendarCombo_startDate).BeginInit();
            tabPage_dataWorkspace.SuspendLayout();
            tabPage_description.SuspendLayout();
            groupBox3.SuspendLayout();
            SuspendLayout();
            // 
            // comboBox_jobOwner
            // 
            resources.ApplyResources(comboBox_jobOwner, "comboBox_jobOwner");
            comboBox_jobOwner.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBox_jobOwner.FormattingEnabled = true;
            comboBox_jobOwner.Name = "comboBox_jobOwner";
            comboBox_jobOwner.Sorted = true;
            comboBox_jobOwner.SelectionChangeCommitted += comboBox_jobOwner_SelectionChangeCommitted;
            comboBox_jobOwner.SelectedIndexChanged += comboBox_jobOwner_SelectedIndexChanged;
            // 
            // comboBox_priority
            // 
            resources.ApplyResources(comboBox_priority, "comboBox_priority");
            comboBox_priority.DropDownStyle = ComboBoxStyle.DropDownList;
            comboBox_priority.FormattingEnabled = true;
            comboBox_priority.Name = "comboBox_priority";
            comboBox_priority.SelectedIndexChanged += comboBox_priority_SelectedIndexChanged;
            // 
            // ultraLabel4
            // 
            resources.ApplyResources(appearance1, "appearance1");
            resources.ApplyResources(appearance1.FontData, "appearance1.FontData");
            appearance1.ForceApplyResources = "|FontData";
            ultraLabel4.Appearance = appearance1;
            resources.ApplyResources(ultraLabel4, "ultraLabel4");
            ultraLabel4.BackColorInternal = Color.Transparent;
            ultraLabel4.Name = "ultraLabel4";
            // 
            // ultraLabel12
            // 
            resources.ApplyResources(appearance2, "appearance2");
            resources.ApplyResources(appearance2.FontData, "appearance2.FontData");
            appearance2.ForceApplyResources = "|FontData";
            ultraLabel12.Appearance = appearance2;
            resources.ApplyResources(ultraLabel12, "ultraLabel12");
            ultraLabel12.BackColorInternal = Color.Transparent;
            ultraLabel12.Name = "ultraLabel12";
            // 
            // ultraLabel14
            // 
            resources.ApplyResources(appearance3, "appearance3");
            resources.ApplyResources(appearance3.FontData, "appearance3.FontData");
            appearance3.ForceApplyResources = "|FontData";
            ultraLabel14.Appearance = appearance3;
            resources.ApplyResources(ultraLabel14, "ultraLabel14");
            ultraLabel14.BackColorInternal = Color.Transparent;
            ultraLabel14.Name = "ultraLabel14";
            // 
            // ultraLabel3
            // 
            resources.ApplyResources(appearance4, "appearance4");
            resources.ApplyResources(appearance4.FontData, "appearance4.FontData");
            appearance4.ForceApplyResources = "|FontData";
            ultraLabel3.Appearance = appearance4;
            resources.ApplyResources(ultraLabel3, "ultraLabel3");
            ultraLabel3.BackColorInternal = Color.Transparent;
            ultraLabel3.Name = "ultraLabel3";
            // 
            // button_selectParentJob
            // 
            resources.ApplyResources(button_selectParentJob, "button_selectParentJob");
            button_selectParentJob.Name = "button_selectParentJob";
            button_selectParentJob.UseMnemonic = false;
            button_selectParentJob.UseVisualStyleBackColor = true;
            button_selectParentJob.Click += button_selectParentJob_Click;
            // 
            // textBox_parentJob
            // 
            resources.ApplyResources(textBox_parentJob, "textBox_parentJob");
            textBox_parentJob.BackColor = Color.WhiteSmoke;
            textBox_parentJob.Name = "textBox_parentJob";
            textBox_parentJob.ReadOnly = true;
            textBox_parentJob.TabStop = false;
            // 
            // textBox_jobName
            // 
            resources.ApplyResources(textBox_jobName, "textBox_jobName");
            textBox_jobName.Name = "textBox_jobName";
            textBox_jobName.TextChanged += textBox_jobName_TextChanged;
            // 
            // label_endedDate
            // 
            resources.ApplyResources(appearance5, "appearance5");
            resources.ApplyResources(appearance5.FontData, "appearance5.FontData");
            appearance5.ForceApplyResources = "|FontData";
            label_endedDate.Appearance = appearance5;
            label_endedDate.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_endedDate, "label_endedDate");
            label_endedDate.Name = "label_endedDate";
            // 
            // label_startedDate
            // 
            resources.ApplyResources(appearance6, "appearance6");
            resources.ApplyResources(appearance6.FontData, "appearance6.FontData");
            appearance6.ForceApplyResources = "|FontData";
            label_startedDate.Appearance = appearance6;
            label_startedDate.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_startedDate, "label_startedDate");
            label_startedDate.Name = "label_startedDate";
            // 
            // ultraLabel8
            // 
            resources.ApplyResources(appearance7, "appearance7");
            resources.ApplyResources(appearance7.FontData, "appearance7.FontData");
            appearance7.ForceApplyResources = "|FontData";
            ultraLabel8.Appearance = appearance7;
            ultraLabel8.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel8, "ultraLabel8");
            ultraLabel8.Name = "ultraLabel8";
            // 
            // ultraLabel7
            // 
            resources.ApplyResources(appearance8, "appearance8");
            resources.ApplyResources(appearance8.FontData, "appearance8.FontData");
            appearance8.ForceApplyResources = "|FontData";
            ultraLabel7.Appearance = appearance8;
            ultraLabel7.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel7, "ultraLabel7");
            ultraLabel7.Name = "ultraLabel7";
            // 
            // ultraLabel6
            // 
            resources.ApplyResources(appearance9, "appearance9");
            resources.ApplyResources(appearance9.FontData, "appearance9.FontData");
            appearance9.ForceApplyResources = "|FontData";
            ultraLabel6.Appearance = appearance9;
            ultraLabel6.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel6, "ultraLabel6");
            ultraLabel6.Name = "ultraLabel6";
            // 
            // ultraLabel5
            // 
            resources.ApplyResources(appearance10, "appearance10");
            resources.ApplyResources(appearance10.FontData, "appearance10.FontData");
            appearance10.ForceApplyResources = "|FontData";
            ultraLabel5.Appearance = appearance10;
            ultraLabel5.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel5, "ultraLabel5");
            ultraLabel5.Name = "ultraLabel5";
            // 
            // checkBox_hasDueDate
            // 
            checkBox_hasDueDate.BackColor = Color.Transparent;
            checkBox_hasDueDate.BackColorInternal = Color.Transparent;
            checkBox_hasDueDate.Checked = true;
            checkBox_hasDueDate.CheckState = CheckState.Checked;
            resources.ApplyResources(checkBox_hasDueDate, "checkBox_hasDueDate");
            checkBox_hasDueDate.Name = "checkBox_hasDueDate";
            checkBox_hasDueDate.CheckedChanged += checkBox_hasDueDate_CheckedChanged;
            // 
            // checkBox_hasStartDate
            // 
            checkBox_hasStartDate.BackColor = Color.Transparent;
            checkBox_hasStartDate.BackColorInternal = Color.Transparent;
            checkBox_hasStartDate.Checked = true;
            checkBox_hasStartDate.CheckState = CheckState.Checked;
            resources.ApplyResources(checkBox_hasStartDate, "checkBox_hasStartDate");
            checkBox_hasStartDate.Name = "checkBox_hasStartDate";
            checkBox_hasStartDate.CheckedChanged += checkBox_hasStartDate_CheckedChanged;
            // 
            // button_browseParentVersion
            // 
            resources.ApplyResources(button_browseParentVersion, "button_browseParentVersion");
            button_browseParentVersion.Name = "button_browseParentVersion";
            button_browseParentVersion.UseMnemonic = false;
            button_browseParentVersion.UseVisualStyleBackColor = true;
            button_browseParentVersion.Click += button_browseParentVersion_Click;
            // 
            // button_browseVersion
            // 
            resources.ApplyResources(button_browseVersion, "button_browseVersion");
            button_browseVersion.Name = "button_browseVersion";
            button_browseVersion.UseMnemonic = false;
            button_browseVersion.UseVisualStyleBackColor = true;
            button_browseVersion.Click += button_browseVersion_Click;
            // 
            // textBox_parentVersion
            // 
            textBox_parentVersion.BackColor = Color.WhiteSmoke;
            resources.ApplyResources(textBox_parentVersion, "textBox_parentVersion");
            textBox_parentVersion.Name = "textBox_parentVersion";
            textBox_parentVersion.ReadOnly = true;
            textBox_parentVersion.TabStop = false;
            // 
            // ultraLabel11
            // 
            resources.ApplyResources(appearance11, "appearance11");
            resources.ApplyResources(appearance11.FontData, "appearance11.FontData");
            appearance11.ForceApplyResources = "|FontData";
            ultraLabel11.Appearance = appearance11;
            ultraLabel11.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel11, "ultraLabel11");
            ultraLabel11.Name = "ultraLabel11";
            // 
            // ultraLabel15
            // 
            resources.ApplyResources(appearance12, "appearance12");
            resources.ApplyResources(appearance12.FontData, "appearance12.FontData");
            appearance12.ForceApplyResources = "|FontData";
            ultraLabel15.Appearance = appearance12;
            ultraLabel15.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel15, "ultraLabel15");
            ultraLabel15.Name = "ultraLabel15";
            // 
            // ultraLabel10
            // 
            resources.ApplyResources(appearance13, "appearance13");
            resources.ApplyResources(appearance13.FontData, "appearance13.FontData");
            appearance13.ForceApplyResources = "|FontData";
            ultraLabel10.Appearance = appearance13;
            ultraLabel10.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel10, "ultraLabel10");
            ultraLabel10.Name = "ultraLabel10";
            // 
            // comboDataWS
            // 
            comboDataWS.BackColor = Color.WhiteSmoke;
            resources.ApplyResources(comboDataWS, "comboDataWS");
            comboDataWS.Name = "comboDataWS";
            comboDataWS.TabStop = false;
            comboDataWS.DropDownStyle = ComboBoxStyle.DropDownList;
            comboDataWS.SelectedIndexChanged += comboDataWS_SelectedIndexChanged;
            // 
            // textBox_version
            // 
            textBox_version.BackColor = Color.WhiteSmoke;
            resources.ApplyResources(textBox_version, "textBox_version");
            textBox_version.Name = "textBox_version";
            textBox_version.ReadOnly = true;
            textBox_version.TabStop = false;
            // 
            // label_percComplete
            // 
            resources.ApplyResources(appearance14, "appearance14");
            resources.ApplyResources(appearance14.FontData, "appearance14.FontData");
            appearance14.ForceApplyResources = "|FontData";
            label_percComplete.Appearance = appearance14;
            label_percComplete.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_percComplete, "label_percComplete");
            label_percComplete.Name = "label_percComplete";
            // 
            // comboBox_status
            // 
            comboBox_status.DropDownStyle = ComboBoxStyle.DropDownList;
            resources.ApplyResources(comboBox_status, "comboBox_status");
            comboBox_status.FormattingEnabled = true;
            comboBox_status.Name = "comboBox_status";
            comboBox_status.SelectedIndexChanged += comboBox_status_SelectedIndexChanged;
            // 
            // label_aoiDefined
            // 
            resources.ApplyResources(appearance15, "appearance15");
            resources.ApplyResources(appearance15.FontData, "appearance15.FontData");
            appearance15.ForceApplyResources = "|FontData";
            label_aoiDefined.Appearance = appearance15;
            label_aoiDefined.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_aoiDefined, "label_aoiDefined");
            label_aoiDefined.Name = "label_aoiDefined";
            // 
            // ultraLabel16
            // 
            resources.ApplyResources(appearance16, "appearance16");
            resources.ApplyResources(appearance16.FontData, "appearance16.FontData");
            appearance16.ForceApplyResources = "|FontData";
            ultraLabel16.Appearance = appearance16;
            ultraLabel16.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel16, "ultraLabel16");
            ultraLabel16.Name = "ultraLabel16";
            // 
            // ultraLabel13
            // 
            resources.ApplyResources(appearance17, "appearance17");
            resources.ApplyResources(appearance17.FontData, "appearance17.FontData");
            appearance17.ForceApplyResources = "|FontData";
            ultraLabel13.Appearance = appearance17;
            ultraLabel13.BackColorInternal = Color.Transparent;
            resources.ApplyResources(ultraLabel13, "ultraLabel13");
            ultraLabel13.Name = "ultraLabel13";
            // 
            // richTextBox_description
            // 
            resources.ApplyResources(richTextBox_description, "richTextBox_description");
            richTextBox_description.Name = "richTextBox_description";
            richTextBox_description.TextChanged += richTextBox_description_TextChanged;
            // 
            // label_createdByOn
            // 
            resources.ApplyResources(label_createdByOn, "label_createdByOn");
            resources.ApplyResources(appearance18, "appearance18");
            resources.ApplyResources(appearance18.FontData, "appearance18.FontData");
            appearance18.ForceApplyResources = "|FontData";
            label_createdByOn.Appearance = appearance18;
            label_createdByOn.BackColorInternal = Color.Transparent;
            label_createdByOn.Name = "label_createdByOn";
            // 
            // label_jobIDAndType
            // 
            resources.ApplyResources(label_jobIDAndType, "label_jobIDAndType");
            resources.ApplyResources(appearance19, "appearance19");
            resources.ApplyResources(appearance19.FontData, "appearance19.FontData");
            appearance19.ForceApplyResources = "|FontData";
            label_jobIDAndType.Appearance = appearance19;
            label_jobIDAndType.BackColorInternal = Color.Transparent;
            label_jobIDAndType.Name = "label_jobIDAndType";
            // 
            // groupBox1
            // 
            groupBox1.Controls.Add(label_createdByOn);
            groupBox1.Controls.Add(label_jobIDAndType);
            groupBox1.FlatStyle = FlatStyle.System;
            resources.ApplyResources(groupBox1, "groupBox1");
            groupBox1.Name = "groupBox1";
            groupBox1.TabStop = false;
            // 
            // tabControl_jobProperties
            // 
            tabControl_jobProperties.Controls.Add(tabPage_info);
            tabControl_jobProperties.Controls.Add(tabPage_dates);
            tabControl_jobProperties.Controls.Add(tabPage_dataWorkspace);
            tabControl_jobProperties.Controls.Add(tabPage_description);
            resources.ApplyResources(tabControl_jobProperties, "tabControl_jobProperties");
            tabControl_jobProperties.MinimumSize = new Size(526, 183);
            tabControl_jobProperties.Name = "tabControl_jobProperties";
            tabControl_jobProperties.SelectedIndex = 0;
            // 
            // tabPage_info
            // 
            tabPage_info.BackColor = SystemColors.Control;
            tabPage_info.Controls.Add(cmdAssignToSelf);
            tabPage_info.Controls.Add(assignmentTree);
            tabPage_info.Controls.Add(ultraLabel1);
            tabPage_info.Controls.Add(button_selectParentJob);
            tabPage_info.Controls.Add(comboBox_jobOwner);
            tabPage_info.Controls.Add(ultraLabel12);
            tabPage_info.Controls.Add(textBox_parentJob);
            tabPage_info.Controls.Add(ultraLabel3);
            tabPage_info.Controls.Add(ultraLabel14);
            tabPage_info.Controls.Add(comboBox_priority);
            tabPage_info.Controls.Add(textBox_jobName);
            tabPage_info.Controls.Add(ultraLabel4);
            resources.ApplyResources(tabPage_info, "tabPage_info");
            tabPage_info.Name = "tabPage_info";
            // 
            // cmdAssignToSelf
            // 
            cmdAssignToSelf.Image = Resources.SelfAssignedJob16;
            resources.ApplyResources(cmdAssignToSelf, "cmdAssignToSelf");
            cmdAssignToSelf.Name = "cmdAssignToSelf";
            toolTip.SetToolTip(cmdAssignToSelf, resources.GetString("cmdAssignToSelf.ToolTip"));
            cmdAssignToSelf.UseVisualStyleBackColor = true;
            cmdAssignToSelf.Click += cmdAssignToSelf_Click;
            // 
            // assignmentTree
            // 
            resources.ApplyResources(assignmentTree, "assignmentTree");
            assignmentTree.Name = "assignmentTree";
            assignmentTree.AssignmentChanged += assignmentTree_AssignmentChanged;
            // 
            // ultraLabel1
            // 
            resources.ApplyResources(appearance20, "appearance20");
            resources.ApplyResources(appearance20.FontData, "appearance20.FontData");
            appearance20.ForceApplyResources = "|FontData";
            ultraLabel1.Appearance = appearance20;
            resources.ApplyResources(ultraLabel1, "ultraLabel1");
            ultraLabel1.BackColorInternal = Color.Transparent;
            ultraLabel1.Name = "ultraLabel1";
            // 
            // tabPage_dates
            // 
            tabPage_dates.BackColor = SystemColors.Control;
            tabPage_dates.Controls.Add(calendarCombo_dueDate);
            tabPage_dates.Controls.Add(calendarCombo_startDate);
            tabPage_dates.Controls.Add(label_Pending);
            tabPage_dates.Controls.Add(label_PendingCaption);
            tabPage_dates.Controls.Add(label_endedDate);
            tabPage_dates.Controls.Add(label_startedDate);
            tabPage_dates.Controls.Add(checkBox_hasStartDate);
            tabPage_dates.Controls.Add(checkBox_hasDueDate);
            tabPage_dates.Controls.Add(ultraLabel5);
            tabPage_dates.Controls.Add(ultraLabel8);
            tabPage_dates.Controls.Add(ultraLabel6);
            tabPage_dates.Controls.Add(ultraLabel7);
            resources.ApplyResources(tabPage_dates, "tabPage_dates");
            tabPage_dates.Name = "tabPage_dates";
            // 
            // calendarCombo_dueDate
            // 
            calendarCombo_dueDate.DateButtons.Add(dateButton1);
            resources.ApplyResources(calendarCombo_dueDate, "calendarCombo_dueDate");
            calendarCombo_dueDate.Name = "calendarCombo_dueDate";
            calendarCombo_dueDate.NonAutoSizeHeight = 21;
            calendarCombo_dueDate.SpinButtonsVisible = true;
            calendarCombo_dueDate.ValueChanged += calendarCombo_dueDate_ValueChanged;
            // 
            // calendarCombo_startDate
            // 
            calendarCombo_startDate.DateButtons.Add(dateButton2);
            resources.ApplyResources(calendarCombo_startDate, "calendarCombo_startDate");
            calendarCombo_startDate.Name = "calendarCombo_startDate";
            calendarCombo_startDate.NonAutoSizeHeight = 21;
            calendarCombo_startDate.SpinButtonsVisible = true;
            calendarCombo_startDate.ValueChanged += calendarCombo_startDate_ValueChanged;
            // 
            // label_Pending
            // 
            resources.ApplyResources(appearance21, "appearance21");
            resources.ApplyResources(appearance21.FontData, "appearance21.FontData");
            appearance21.ForceApplyResources = "|FontData";
            label_Pending.Appearance = appearance21;
            label_Pending.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_Pending, "label_Pending");
            label_Pending.Name = "label_Pending";
            // 
            // label_PendingCaption
            // 
            resources.ApplyResources(appearance22, "appearance22");
            resources.ApplyResources(appearance22.FontData, "appearance22.FontData");
            appearance22.ForceApplyResources = "|FontData";
            label_PendingCaption.Appearance = appearance22;
            label_PendingCaption.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_PendingCaption, "label_PendingCaption");
            label_PendingCaption.Name = "label_PendingCaption";
            // 
            // tabPage_dataWorkspace
            // 
            tabPage_dataWorkspace.BackColor = SystemColors.Control;
            tabPage_dataWorkspace.Controls.Add(button_browseParentVersion);
            tabPage_dataWorkspace.Controls.Add(button_browseVersion);
            tabPage_dataWorkspace.Controls.Add(textBox_version);
            tabPage_dataWorkspace.Controls.Add(ultraLabel15);
            tabPage_dataWorkspace.Controls.Add(ultraLabel11);
            tabPage_dataWorkspace.Controls.Add(comboDataWS);
            tabPage_dataWorkspace.Controls.Add(ultraLabel10);
            tabPage_dataWorkspace.Controls.Add(textBox_parentVersion);
            resources.ApplyResources(tabPage_dataWorkspace, "tabPage_dataWorkspace");
            tabPage_dataWorkspace.Name = "tabPage_dataWorkspace";
            // 
            // tabPage_description
            // 
            tabPage_description.BackColor = SystemColors.Control;
            tabPage_description.Controls.Add(richTextBox_description);
            resources.ApplyResources(tabPage_description, "tabPage_description");
            tabPage_description.Name = "tabPage_description";
            // 
            // groupBox3
            // 
            groupBox3.Controls.Add(label_currentStepValue);
            groupBox3.Controls.Add(label_percComplete);
            groupBox3.Controls.Add(ultraLabel13);
            groupBox3.Controls.Add(comboBox_status);
            groupBox3.Controls.Add(ultraLabel16);
            groupBox3.Controls.Add(label_jobStatus);
            groupBox3.Controls.Add(label_aoiDefined);
            groupBox3.FlatStyle = FlatStyle.System;
            resources.ApplyResources(groupBox3, "groupBox3");
            groupBox3.Name = "groupBox3";
            groupBox3.TabStop = false;
            // 
            // label_currentStepValue
            // 
            resources.ApplyResources(label_currentStepValue, "label_currentStepValue");
            label_currentStepValue.AutoEllipsis = true;
            label_currentStepValue.BackColor = Color.Transparent;
            label_currentStepValue.Name = "label_currentStepValue";
            // 
            // label_jobStatus
            // 
            resources.ApplyResources(appearance23, "appearance23");
            resources.ApplyResources(appearance23.FontData, "appearance23.FontData");
            appearance23.ForceApplyResources = "|FontData";
            label_jobStatus.Appearance = appearance23;
            label_jobStatus.BackColorInternal = Color.Transparent;
            resources.ApplyResources(label_jobStatus, "label_jobStatus");
            label_jobStatus.Name = "label_jobStatus";
            // 
            // subpanelProperties
            // 
            resources.ApplyResources(this, "$this");
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.Control;
            Controls.Add(tabControl_jobProperties);
            Controls.Add(groupBox3);
            Controls.Add(groupBox1);
            DoubleBuffered = true;
            Name = "subpanelProperties";
            Load += subpanelProperties_Load;
            VisibleChanged += subpanelProperties_VisibleChanged;
            ((ISupportInitialize)checkBox_hasDueDate).EndInit();
            ((ISupportInitialize)checkBox_hasStartDate).EndInit();
            groupBox1.ResumeLayout(false);
            tabControl_jobProperties.ResumeLayout(false);
            tabPage_info.ResumeLayout(false);
            tabPage_info.PerformLayout();
            tabPage_dates.ResumeLayout(false);
            tabPage_dates.PerformLayout();
            ((ISupportInitialize)calendarCombo_dueDate).EndInit();
            ((ISupportInitialize)calendarCombo_startDate).EndInit();
            tabPage_dataWorkspace.ResumeLayout(false);
            tabPage_dataWorkspace.PerformLayout();
            tabPage_description.ResumeLayout(false);
            groupBox3.ResumeLayout(false);
            ResumeLayout(false);
        }

        /// <summary>
        /// Explicit interface member returning the control's Name, which InitializeComponent sets
        /// to the class name.
        /// </summary>
        string IJTXJobPanel.Name => Name;
    }
}
