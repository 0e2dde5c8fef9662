using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

// The edit dialogs of the configuration objects, with the members their callers use. The dialogs themselves are
// not written yet: each entry point throws NotImplementedException, which the calling command reports.
namespace ESRI.ArcGIS.JTXUI
{
    internal class frmUser : Form
    {
        public frmUser(IJTXDatabase database) { }
        public IJTXUser User { get; set; }
        public IJTXUser AddUser(bool canManageUserGroups) { throw new NotImplementedException(); }
        public void ViewEditUser(bool canUpdateUsers, bool canManageUserGroups) { throw new NotImplementedException(); }
    }

    internal class frmGroup : Form
    {
        public frmGroup(IJTXDatabase database) { }
        public IJTXUserGroup Group { get; set; }
        public IJTXUserGroup AddGroup(bool canManagePrivileges, bool canManageUsers, bool canManageFilters) { throw new NotImplementedException(); }
        public void ViewEditGroup(bool canEdit, bool canManagePrivileges, bool canManageUsers, bool canManageFilters) { throw new NotImplementedException(); }
    }

    internal class frmJobFilter : Form
    {
        public frmJobFilter(IJTXConfiguration configuration, IJTXJobFilterManager manager) : this(configuration, manager, null) { }
        public frmJobFilter(IJTXConfiguration configuration, IJTXJobFilterManager manager, IJTXJobFilter jobFilter) { }
        public new DialogResult ShowDialog() { throw new NotImplementedException(); }
    }

    internal class frmPriority : Form
    {
        public frmPriority(IJTXDatabase database) { }
        public IJTXPriority Priority { get; set; }
        public IJTXPriority AddPriority() { throw new NotImplementedException(); }
        public void EditPriority() { throw new NotImplementedException(); }
    }

    internal class frmJobType : Form
    {
        public frmJobType(IJTXDatabase database) { }
        public IJTXJobType JobType { get; set; }
        public IJTXConfigObject ConfigObject { get; set; }
        public IJTXJobType AddJobType() { throw new NotImplementedException(); }
        public void EditJobType(bool modal, IWin32Window owner) { throw new NotImplementedException(); }
    }

    internal class frmCopyJobType : Form
    {
        public frmCopyJobType(IJTXDatabase database) { }
        public IJTXJobType CopyJobType(IJTXJobType jobType) { throw new NotImplementedException(); }
    }

    internal class frmJTXMap : Form
    {
        public frmJTXMap(IJTXDatabase database) { }
        public IJTXMap AddJTXMap() { throw new NotImplementedException(); }
        public void EditJTXMap(IJTXMap map) { throw new NotImplementedException(); }
    }

    internal class frmNotificationType : Form
    {
        public frmNotificationType(IJTXDatabase database) { }
        public IJTXNotificationType NotificationType { get; set; }
        public IJTXNotificationType AddNotificationType() { throw new NotImplementedException(); }
        public void EditNotificationType() { throw new NotImplementedException(); }
        public void EditNotificationTypes(List<IJTXNotificationType> notificationTypes) { throw new NotImplementedException(); }
    }

    internal class frmChoose : Form
    {
        public frmChoose(IJTXDatabase database) { }
        public IJTXUserGroup[] ChooseUserGroups(object assignedGroups) { throw new NotImplementedException(); }
    }
}

namespace ESRI.ArcGIS.JTXUI.Dialogs
{
    internal class frmHoldType : Form
    {
        public frmHoldType(IJTXDatabase database) { }
        public IJTXHoldType AddHoldType() { throw new NotImplementedException(); }
    }

    internal class frmSpatialNotifRule : Form
    {
        public frmSpatialNotifRule(IJTXDatabase database) { }
        public IJTXChangeRule AddSpatialNotifRule() { throw new NotImplementedException(); }
    }
}

namespace ESRI.ArcGIS.JTX.Forms
{
    internal class frmTableRel : Form
    {
        public DialogResult ShowDialog(IJTXDatabase database, IJTXTableRelationship tableRelationship) { throw new NotImplementedException(); }
    }
}

namespace ESRI.ArcGIS.JTXUI.Forms
{
    internal class frmStatus : Form
    {
        public frmStatus(IJTXDatabase database) { }
        public IJTXStatus Status { get; set; }
        public IJTXStatus AddStatus() { throw new NotImplementedException(); }
        public void EditStatus() { throw new NotImplementedException(); }
    }

    internal class frmAddTAWorkflow : Form
    {
        public frmAddTAWorkflow(IJTXDatabase database) { }
        public string Alias { get; set; }
        public string WorkflowFilePath { get; set; }
        public string StyleFilePath { get; set; }
        public bool EditMode { get; set; }
        public new DialogResult ShowDialog() { throw new NotImplementedException(); }
    }

    internal class frmWorkflow : Form
    {
        public frmWorkflow(IJTXDatabase database) { }
        public IJTXWorkflow Workflow { get; set; }
        public IJTXConfigObject ConfigObject { get; set; }
        public bool StepsChanged { get; private set; }
        public void AddWorkflowModeless(IWin32Window owner) { throw new NotImplementedException(); }
        public void EditWorkflow(bool modeless, IWin32Window owner) { throw new NotImplementedException(); }
    }

    internal class frmQueryContainer : Form
    {
        public IJTXJobQueryContainer QueryContainer { get; set; }
        public void InitializeQueryContainer(IJTXJobQueryContainer container) { throw new NotImplementedException(); }
        public new DialogResult ShowDialog() { throw new NotImplementedException(); }
    }

    internal class frmLinkMaps : Form
    {
        public frmLinkMaps(IJTXDatabase database) { }
        public new DialogResult ShowDialog() { throw new NotImplementedException(); }
    }
}

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
    internal class ReportQueryForm : Form
    {
        public ReportQueryForm(IJTXDatabase database, IJTXReportManager reportManager, string hierarchy) { }
        public ReportQueryForm(IJTXDatabase database, IJTXReportManager reportManager, IJTXReport report) { }
        public new DialogResult ShowDialog() { throw new NotImplementedException(); }
    }
}
