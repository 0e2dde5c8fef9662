/*
 * Provides one Add toolbar button whose caption, tooltip and click action depend on which
 * configuration folder is selected when the button is attached. Attach stores the host application
 * and calls GetCaption. GetCaption requires exactly one selected object, matches its folder type,
 * and binds m_myFunc to the matching Add method. OnClick only invokes that delegate. Each Add
 * method reads the selection again, opens a form against a database, and usually refreshes the
 * selected folder only when the form reports a result. Workflows use a modeless form, so their
 * refresh waits for a FormClosed handler.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using Drawing = System.Drawing;

using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Dialogs;
using ESRI.ArcGIS.JTXUI.QueryBuilder;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal partial class AddCommand : IJTXToolbarButton
    {
        /// <summary>
        /// Host application passed to Attach. Every Add method reads the selection, looks up
        /// databases and refreshes tree objects through it.
        /// </summary>
        IJTXConfigManagerApplication m_configApp;
        /// <summary>
        /// Caption and tooltip start empty and are filled by GetCaption, so both properties return
        /// empty strings until Attach has run.
        /// </summary>
        private string m_caption = "";
        private string m_tooltip = "";

        public void Attach(object initData)
        {
            // GetCaption runs right after this, so the caption and the bound action reflect the
            // selection at attach time, not at click time.
            m_configApp = initData as IJTXConfigManagerApplication;
            GetCaption();
        }

        public string Name { get { return "AddCommand"; } }
        public string Caption
        {
            get { return m_caption; }
        }

        private void GetCaption()
        {
            // Defaults are set first: the generic caption and tooltip, a no-op action and no
            // enablement check. They are reset on every call, so re-attaching with another
            // selection does not keep the previous folder's action or Users-only check.
            m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddCaption;
            m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddTooltip;

            m_myFunc = new func(DoNothing);
            m_funcIsEnabled = null; // use default
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            // With zero or several selected objects the defaults stay: the generic caption is
            // shown, the button is enabled, and a click does nothing. A single object that matches
            // none of the folder types below gets the same result.
            if (selectedObjects.Count != 1)
                return;

            // The branches are tested in order and the first matching folder type wins. Each
            // branch sets the caption, the tooltip and the Add method that OnClick will run.
            if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.GroupsFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddGroupCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddGroupTooltip;
                m_myFunc = new func(AddGroup);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.UsersFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddUserCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddUserTooltip;

                m_myFunc = new func(AddUser);
                // Only the Users folder binds an enablement check. The lambda runs on every
                // Enabled query, resolves the database for the captured selected object, and
                // returns that configuration's CanUpdateUsers flag.
                m_funcIsEnabled = new Func<bool>(() =>
                {
                    IJTXConfigManagerDatabase cmdb = m_configApp.GetDatabaseForCurrentObject(selectedObjects[0]);
                    return ((IJTXConfiguration2)(cmdb.Database.ConfigurationManager)).CanUpdateUsers;
                });
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.JobFiltersFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddJobFilterCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddJobFilterTooltip;
                m_myFunc = new func(AddJobFilter);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.PrivilegesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddPrivilegeCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddPrivilegeTooltip;
                m_myFunc = new func(AddPrivilege);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.JobTypesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddJobTypeCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddJobTypeTooltip;
                m_myFunc = new func(AddJobType);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.StepTypesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddStepTypeCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddStepTypeTooltip;
                m_myFunc = new func(AddStepType);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.StatusTypesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddStatusTypeCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddStatusTypeTooltip;
                m_myFunc = new func(AddStatusType);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.HoldTypesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddHoldTypeCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddHoldTypeTooltip;
                m_myFunc = new func(AddHoldType);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.PriorityFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddPriorityCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddPriorityTooltip;
                m_myFunc = new func(AddPriority);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.SpatialNotificationsFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddSpatialNotifRuleCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddSpatialNotifRuleTooltip;
                m_myFunc = new func(AddSpatialNotificationRule);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.JobNotificationTypesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddJobNotificationCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddJobNotificationTooltip;
                m_myFunc = new func(AddJobNotificationRule);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.ActivityTypesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddActivityTypeCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddActivityTypeTooltip;
                m_myFunc = new func(AddActivityType);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.QueriesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddQueryCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddQueryTooltip;
                m_myFunc = new func(AddQuery);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.ReportsFolder ||
                selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.ReportSubFolder
            )
            {
                // The Reports folder and its report subfolders share AddReport, which works out
                // the target subfolder from the selected object's full name.
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddReportCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddReportTooltip;
                m_myFunc = new func(AddReport);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.DataWorkspacesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddDataWorkspaceCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddDataWorkspaceTooltip;
                m_myFunc = new func(AddDataWorkspace);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.ExtendedPropertyTablesFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddExtPropTableCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddExtPropTableTooltip;
                m_myFunc = new func(AddTableRelationship);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.TAMsFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddTAMWorkflowCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddTAMWorkflowTooltip;
                m_myFunc = new func(AddTAM);
            }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.WorkflowsFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddWorkflowCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddWorkflowTooltip;
                m_myFunc = new func(AddWorkflow);
    	    }
            else if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.MapsFolder)
            {
                m_caption = ESRI.ArcGIS.JTXUI.Properties.Resources.AddMapCaption;
                m_tooltip = ESRI.ArcGIS.JTXUI.Properties.Resources.AddMapTooltip;
                m_myFunc = new func(AddJTXMap);
            }
        }

        public string ToolTip
        { get { return m_tooltip; } }
        /// <summary>
        /// Returns true unless GetCaption bound a check. Only the Users folder branch binds one.
        /// </summary>
        public bool Enabled
        { get { return (m_funcIsEnabled == null) ? true : m_funcIsEnabled.Invoke(); } }
        public bool Visible
        { get { return true; } }
        public Drawing.Image Icon
        { get { return ESRI.ArcGIS.JTXUI.Properties.Resources.GenericAddGreen16; } }

        /// <summary>
        /// Parameterless delegate type for the Add action bound by GetCaption.
        /// </summary>
        private delegate void func();
        private func m_myFunc;
        private Func<bool> m_funcIsEnabled; // can be null; use set enabled property (e.g., UsersFolder)
        /// <summary>
        /// Runs whatever GetCaption bound, which is DoNothing for unmatched selections. Attach must
        /// have run first, because m_myFunc is assigned only there.
        /// </summary>
        public void OnClick()
        {
            m_myFunc();
        }

        private void AddUser()
        {
            try
            {
                // The selection is read again rather than reused from Attach. With anything other
                // than one selected object, the click is ignored.
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                // The database is resolved from the selected object itself. The user-group
                // cross-reference permission from its configuration manager is passed to the
                // form's AddUser.
                IJTXConfigManagerDatabase cmdb = m_configApp.GetDatabaseForCurrentObject(selectedObjects[0]);
                bool CanUpdateUserGroup = ((IJTXConfiguration2)(cmdb.Database.ConfigurationManager)).CanManageUserGroupXREF;
                frmUser newUser = new frmUser(cmdb.Database);
                IJTXUser pUser = newUser.AddUser(CanUpdateUserGroup);

                // Only a non-null user leads to a folder refresh. A null result leaves the tree as
                // it is.
                if (pUser != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                // An exception from the lookup, the form or the refresh is reported as a plain
                // message box, and the command ends.
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// There is no try/catch here, so exceptions reach the caller of OnClick. Three
        /// cross-reference permissions are read from the configuration manager and passed to the
        /// group form in the order privilege, user, filter.
        /// </summary>
        private void AddGroup()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;
            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            frmGroup pgroup = new frmGroup(db);
            IJTXConfiguration2 configMgr = (IJTXConfiguration2)(db.ConfigurationManager);
            bool CanUpdateUserGroup = configMgr.CanManageUserGroupXREF;
            bool CanUpdateGroupPrivilege = configMgr.CanManageGroupPrivilegeXREF;
            bool CanUpdateGroupFilter = configMgr.CanManageGroupFilterXREF;
            IJTXUserGroup2 pUg2 =
                (IJTXUserGroup2)(pgroup.AddGroup(
                CanUpdateGroupPrivilege, CanUpdateUserGroup, CanUpdateGroupFilter));

            if (pUg2 != null)
            {
                m_configApp.RefreshObject(selectedObjects[0]);
            }
        }

        /// <summary>
        /// The job filter form is built from the configuration manager and its filter manager. Only
        /// DialogResult.OK triggers a refresh, and there is no exception handling here.
        /// </summary>
        private void AddJobFilter()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;
            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            IJTXConfiguration2 configMgr = db.ConfigurationManager as IJTXConfiguration2;
            IJTXJobFilterManager filterMgr = configMgr.JobFilterManager;
            frmJobFilter frm = new frmJobFilter(configMgr, filterMgr);
            if (frm.ShowDialog() == DialogResult.OK)
            {
                m_configApp.RefreshObject(selectedObjects[0]);
            }
        }

        private void AddPrivilege()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                // The group-privilege cross-reference permission is handed to the privilege form.
                // A non-null result, cast to IJTXPrivilege2, triggers the refresh.
                bool CanUpdateGroupPrivilege = ((IJTXConfiguration2)(db.ConfigurationManager)).CanManageGroupPrivilegeXREF;
                frmPrivilege newPrivilege = new frmPrivilege(db);
                IJTXPrivilege2 pPriv = (IJTXPrivilege2)(newPrivilege.AddPrivilege(CanUpdateGroupPrivilege));

                if (pPriv != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddJobType()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmJobType newJobType = new frmJobType(db);
                // The selected folder object is given to the job type form before AddJobType is
                // called.
                newJobType.ConfigObject = selectedObjects[0];
                IJTXJobType pJobType = newJobType.AddJobType();

                if (pJobType != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// The workflow form is shown modeless, owned by the host's parent window, so this method
        /// returns at once. Refreshing is left to pWorkflowForm_FormClosed.
        /// </summary>
        private void AddWorkflow()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;

                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmWorkflow wf = new frmWorkflow(db);
                wf.ConfigObject = selectedObjects[0];

                wf.AddWorkflowModeless(m_configApp.ParentWindow as IWin32Window);
                // The close handler is attached after the form is shown, and any tree refresh
                // happens only when that form closes.
                wf.FormClosed += new FormClosedEventHandler(pWorkflowForm_FormClosed);
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Runs when a modeless workflow form closes; any other sender is ignored. A non-null
        /// Workflow refreshes the folder object the form was opened for. If StepsChanged is set,
        /// the top-level object of that folder's database is also refreshed, so both refreshes can
        /// happen on one close.
        /// </summary>
        void pWorkflowForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (sender is JTXUI.Forms.frmWorkflow)
            {
                JTXUI.Forms.frmWorkflow wf = (JTXUI.Forms.frmWorkflow)sender;
                IJTXWorkflow tempWorkflow = wf.Workflow;
                if (tempWorkflow != null)
                    m_configApp.RefreshObject(wf.ConfigObject);

                if (wf.StepsChanged)
                {
                    IJTXConfigManagerDatabase cmdb = m_configApp.GetDatabaseForCurrentObject(wf.ConfigObject);
                    m_configApp.RefreshObject(cmdb.DatabaseObject);
                }
            }
        }

        /// <summary>
        /// This method follows the same pattern as the other Add methods: one selected object, a
        /// form on the current database, and a refresh on a non-null result, with errors shown in a
        /// message box.
        /// </summary>
        private void AddActivityType()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmActivityType frm = new frmActivityType(db);
                IJTXActivityType pActType = frm.AddActivityType();

                if (pActType != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddJobNotificationRule()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                // The notification type form's result decides the refresh; a null result changes
                // nothing in the tree.
                frmNotificationType frm = new frmNotificationType(db);
                IJTXNotificationType pNotifType = frm.AddNotificationType();

                if (pNotifType != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddPriority()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                // A non-null priority from the form triggers the refresh, and any exception is
                // shown in a message box.
                frmPriority frm = new frmPriority(db);
                IJTXPriority pPriority = frm.AddPriority();

                if (pPriority != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddSpatialNotificationRule()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                // The spatial notification rule form returns an IJTXChangeRule. A refresh happens
                // only when that rule is non-null.
                frmSpatialNotifRule frm = new frmSpatialNotifRule(db);
                IJTXChangeRule pSpatialRule
                    = frm.AddSpatialNotifRule();

                if (pSpatialRule != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// Acts only when the single selected object is a Queries folder. Its job query container
        /// is handed to JobQueryForm, and the folder refreshes on DialogResult.OK.
        /// </summary>
        private void AddQuery()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.QueriesFolder)
                {
                    IJTXJobQueryContainer container =
                        ((ESRI.ArcGIS.JTXUI.ConfigObjects.QueriesFolder)selectedObjects[0]).Container;
                    JobQueryForm frm = new JobQueryForm(db, container);
                    if (frm.ShowDialog() == DialogResult.OK)
                    {
                        m_configApp.RefreshObject(selectedObjects[0]);
                    }
                }
            }
            catch (System.Exception ex)
            {
                // Unlike most Add methods here, errors appear with the Error resource as title and
                // an error icon.
                System.Windows.Forms.MessageBox.Show(ex.Message,
                                   Resources.Error, MessageBoxButtons.OK,
                                   System.Windows.Forms.MessageBoxIcon.Error);
            }
        }

        private void AddHoldType()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmHoldType frm = new frmHoldType(db);
                // A non-null hold type from the form triggers the refresh.
                IJTXHoldType pHoldType = frm.AddHoldType();

                if (pHoldType != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddStepType()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmStepType frm = new frmStepType(db);
                // The step type form's AddStepType is called with a null argument here. A non-null
                // step type triggers the refresh.
                IJTXStepType pStepType = frm.AddStepType(null);

                if (pStepType != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddJTXMap()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmJTXMap frm = new frmJTXMap(db);
                // A non-null map from the map form triggers the refresh of the selected folder.
                IJTXMap pJTXMap = frm.AddJTXMap();

                if (pJTXMap != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void AddStatusType()
        {
            try
            {
                List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
                if (selectedObjects.Count != 1)
                    return;
                IJTXDatabase db = m_configApp.GetCurrentDatabase();
                frmStatus frm = new frmStatus(db);
                // A non-null status from the status form triggers the refresh.
                IJTXStatus pStatus = frm.AddStatus();

                if (pStatus != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        /// <summary>
        /// There is no outer try here. Only the report form's constructor is guarded, and
        /// ShowDialog and the refresh run unguarded.
        /// </summary>
        private void AddReport()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;
            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            IJTXConfiguration2 configMgr = db.ConfigurationManager as IJTXConfiguration2;
            #region determine relative path to directory where query should be stored
            // relPath is the part of the selected object's full name after the second backslash,
            // with backslashes turned into forward slashes. For example, A\Reports\Sub\Deep gives
            // index 1 and index2 9, so relPath becomes Sub/Deep. A name with fewer than two
            // backslashes, such as A\Reports, gives index2 -1 and a null relPath.
            char delimiter = '\\';
            string relPath = selectedObjects[0].FullName;
            int index = relPath.IndexOf(delimiter);
            int index2 = relPath.IndexOf(delimiter, index + 1);
            if (index2 > 0)
            {
                relPath = relPath.Substring(index2 + 1);
                relPath = relPath.Replace(delimiter, '/');
            }
            else
                relPath = null;
            #endregion

            // If construction throws, the error is shown and frm stays null, so no dialog opens
            // and nothing refreshes.
            ReportQueryForm frm = null;
            try
            {
                frm = new ReportQueryForm(db, configMgr.ReportManager, relPath);
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message,
                                      Resources.Error, MessageBoxButtons.OK,
                                      System.Windows.Forms.MessageBoxIcon.Error);
            }
            if (frm != null)
            {
                if (frm.ShowDialog() == DialogResult.OK)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
        }

        /// <summary>
        /// There is no try/catch here. The connection is looked up by the current database's alias
        /// through a new connection manager, and the workspace form returns true when a workspace
        /// was added.
        /// </summary>
        private void AddDataWorkspace()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;

            Forms.WorkspaceProperties wsProps = new Forms.WorkspaceProperties();
            IJTXWorkspaceConfiguration aConfig;
            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            IJTXDatabaseConnectionManager cm = new JTXDatabaseConnectionManagerClass();
            IJTXDatabaseConnection cnxn = cm.GetConnection(db.Alias);

            if (wsProps.AddWorkspace(cnxn, out aConfig))
            {
                // On success, the database's data workspace names are invalidated before the
                // selected folder is refreshed.
                IJTXDatabase2 db2 = (IJTXDatabase2)db;
                db2.InvalidateDataWorkspaceNames();
                m_configApp.RefreshObject(selectedObjects[0]);
            }
        }

        /// <summary>
        /// Any result other than DialogResult.OK returns with nothing changed. An alias that
        /// already names a child of the folder produces a message and writes nothing. Otherwise a
        /// record is added with the alias and the chosen workflow and style file paths, and the
        /// folder is refreshed without a further check.
        /// </summary>
        private void AddTAM()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;

            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            JTXUI.Forms.frmAddTAWorkflow frm = new frmAddTAWorkflow(db);

            if (frm.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            string alias = frm.Alias;
            if (DoesTAMItemAlreadyExist(selectedObjects[0], alias))
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.WorkflowNameAlreadyExists);
                return;
            }

            IJTXConfiguration2 configMgr = db.ConfigurationManager as IJTXConfiguration2;
            configMgr.AddTaskAssistantWorkflowRecord(alias, frm.WorkflowFilePath, frm.StyleFilePath);
            m_configApp.RefreshObject(selectedObjects[0]);

        }

        /// <summary>
        /// Compares the alias with the Text of each direct child of the selected folder, using an
        /// ordinal case-insensitive comparison, so "Edit" and "EDIT" count as the same name. An
        /// empty child list gives false.
        /// </summary>
        private bool DoesTAMItemAlreadyExist(IJTXConfigObject selectedObject, string strAlias)
        {
            List<IJTXConfigObject> list = selectedObject.Children;
            foreach (IJTXConfigObject item in list)
            {
                if (item.Text.Equals(strAlias, StringComparison.OrdinalIgnoreCase))
                {
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// Default action bound by GetCaption, so OnClick always has a delegate after Attach even
        /// when the selection matches no folder.
        /// </summary>
        private void DoNothing()
        {
        }
    }

}
