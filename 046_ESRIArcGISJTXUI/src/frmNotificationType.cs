/*
 * Adds one notification type, or edits one or several together, keeping their subscriber lists in
 * step with a single text box. EditNotificationType loads one type's name and subject, then passes
 * that type on to EditNotificationTypes. EditNotificationTypes fills m_types, enables the name box
 * only for exactly one type and computes m_shared. On OK, each type gets the subject when it
 * applies. It then loses the shared subscribers deleted from the box, gains the listed ones it
 * lacks, and is stored. Adding leaves m_types empty, so OK creates the type first.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A job notification type: its name, subject and subscribers (one e-mail address a line). AddNotificationType
    /// creates one and returns it (null when cancelled); EditNotificationType changes NotificationType. Several types
    /// are edited together by EditNotificationTypes: their name stays, an empty subject keeps each one's own, and the
    /// subscribers they share are shown and changed in all. Both edits leave the answer in DialogResult. A name that is
    /// empty or that another type has is refused.
    /// </summary>
    internal class frmNotificationType : Form
    {
        private IJTXDatabase m_db;
        /// <summary>
        /// The types OK writes to; empty while adding until OK puts the new one in.
        /// </summary>
        private readonly List<IJTXNotificationType> m_types = new List<IJTXNotificationType>();
        /// <summary>
        /// The subscribers every edited type had when shown. Only these can be removed, so a
        /// subscriber held by only some of the types is never unsubscribed.
        /// </summary>
        private string[] m_shared = new string[0];
        private Label lblName, lblSubject, lblSubscribers;
        private TextBox txtName, txtSubject, txtSubscribers;
        private Button cmdOK, cmdCancel;

        public frmNotificationType(IJTXDatabase database)
        {
            InitializeComponent();
            m_db = database;
        }

        public IJTXNotificationType NotificationType { get; set; }

        public IJTXNotificationType AddNotificationType()
        {
            return ShowDialog() == DialogResult.OK ? NotificationType : null;
        }

        public void EditNotificationType()
        {
            txtName.Text = NotificationType.Type;
            txtSubject.Text = NotificationType.SubjectTemplate;
            // The single type becomes m_types[0], the one the name is written to.
            EditNotificationTypes(new List<IJTXNotificationType> { NotificationType });
        }

        public void EditNotificationTypes(List<IJTXNotificationType> notificationTypes)
        {
            m_types.AddRange(notificationTypes);
            // Several types cannot share one name, so the box is disabled for them. The OK handler
            // reads Enabled to decide whether to check and write the name. AddNotificationType
            // never calls this method, so the box stays enabled.
            txtName.Enabled = m_types.Count == 1;
            // Intersects the lists pairwise, ignoring case, keeping the first list's spelling.
            // Example: [a, B] and [b, c] give [B]. Aggregate throws on an empty list, so at least
            // one type must be passed.
            m_shared = m_types.Select(t => (IEnumerable<string>)t.Subscribers).Aggregate((a, b) => a.Intersect(b, StringComparer.OrdinalIgnoreCase)).ToArray();
            txtSubscribers.Lines = m_shared;
            ShowDialog();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            IJTXNotificationConfiguration config = (IJTXNotificationConfiguration)m_db.ConfigurationManager;
            string name = txtName.Text.Trim();
            if (txtName.Enabled)
            {
                IJTXNotificationType other = config.GetNotificationType(name);
                string refusal = name.Length == 0 ? Resources.SpecifyName
                    : other != null && (NotificationType == null || other.GUID != NotificationType.GUID) ? Resources.ErrorOtherName : null;
                if (refusal != null)
                {
                    MessageBox.Show(refusal, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
            }
            try
            {
                // The type is created only after the name passed. It is kept in NotificationType
                // so that AddNotificationType can return it.
                if (m_types.Count == 0)
                    m_types.Add(NotificationType = config.CreateNotificationType());
                if (txtName.Enabled)
                    ((IJTXNotificationTypeConfig)m_types[0]).Type = name;
                // Lines are trimmed and blank ones dropped.
                string[] subscribers = txtSubscribers.Lines.Select(l => l.Trim()).Where(l => l.Length > 0).ToArray();
                foreach (IJTXNotificationType type in m_types)
                {
                    // For several types, an empty subject leaves each type's own subject; with one
                    // type or when adding, an empty subject is written as empty.
                    if (txtName.Enabled || txtSubject.Text.Length > 0)
                        ((IJTXNotificationTypeConfig)type).SubjectTemplate = txtSubject.Text;
                    // Example: shared [a, b] with the box holding [a, c] unsubscribes b from every
                    // type; comparison ignores case.
                    foreach (string removed in m_shared.Except(subscribers, StringComparer.OrdinalIgnoreCase))
                        type.UnSubscribe(removed);
                    // Continuing the example, c is subscribed to each type that lacks it, while a,
                    // already held, is not added again.
                    foreach (string added in subscribers.Except(type.Subscribers, StringComparer.OrdinalIgnoreCase))
                        type.Subscribe(added);
                    // Types are stored one by one; if one throws, those before it are already
                    // stored, and the dialog stays open.
                    type.Store();
                }
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmNotificationType));
            lblName = new Label { Name = "lblName" };
            txtName = new TextBox { Name = "txtName" };
            lblSubject = new Label { Name = "lblSubject" };
            txtSubject = new TextBox { Name = "txtSubject" };
            lblSubscribers = new Label { Name = "lblSubscribers" };
            txtSubscribers = new TextBox { Name = "txtSubscribers", Multiline = true, AcceptsReturn = true, ScrollBars = ScrollBars.Vertical };
            cmdOK = new Button { Name = "cmdOK" };
            cmdCancel = new Button { Name = "cmdCancel", DialogResult = DialogResult.Cancel };
            SuspendLayout();
            Controls.AddRange(new Control[] { lblName, txtName, lblSubject, txtSubject, lblSubscribers, txtSubscribers, cmdOK, cmdCancel });
            foreach (Control control in Controls)
                resources.ApplyResources(control, control.Name);
            cmdOK.Click += cmdOK_Click;
            resources.ApplyResources(this, "$this");
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            Name = "frmNotificationType";
            ResumeLayout(false);
        }
    }
}
