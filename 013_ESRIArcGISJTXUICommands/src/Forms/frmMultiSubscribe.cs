/*
 * Builds two checkbox lists for one email address: job notification types, and the spatial change
 * rules that use an email notifier. Entries the address already subscribes to start checked. The
 * address is the text of lblEmailToSubscribe. Each check change is queued as a pending add or
 * remove, keyed by type or rule name. Nothing is written to the database until OK applies the
 * queues and stores each changed object. Job and spatial updates run in separate try blocks, so a
 * failure in one group still lets the other be applied.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI.Commands.Forms
{
	public partial class frmMultiSubscribe : System.Windows.Forms.Form
	{
        private ESRI.ArcGIS.JTX.IJTXDatabase m_ipDatabase;

        /// <summary>
        /// Kept private so every instance goes through the public constructor, which supplies the
        /// database and address after the designer controls exist.
        /// </summary>
        private frmMultiSubscribe()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		public frmMultiSubscribe(ESRI.ArcGIS.JTX.IJTXDatabase db, string email) : this()
		{
			m_ipDatabase = db;
			// Only this label's text is read later as the subscription address; the spatial tab's
			// label is for display.
			lblEmailToSubscribe.Text = email;
			lblEmailToSubscribeSpat.Text = email;
		}

        #region Local methods
        /// <summary>
        /// Predicate for Array.Find over a subscriber array: null entries never match, and the
        /// address comparison ignores case under the current culture.
        /// </summary>
        private bool stringMatcher(string str)
        {
            if (str == null)
                return false;
            return str.Equals(lblEmailToSubscribe.Text, StringComparison.CurrentCultureIgnoreCase);
        }

        /// <summary>
        /// Pending job notification changes, keyed by the type string. The check handler moves keys
        /// between this pair, so checking and then unchecking the same unsubscribed type leaves
        /// neither dictionary holding it.
        /// </summary>
        Dictionary<string, ESRI.ArcGIS.JTX.IJTXNotificationType> jobNotifAdd = new Dictionary<string, ESRI.ArcGIS.JTX.IJTXNotificationType>();
        Dictionary<string, ESRI.ArcGIS.JTX.IJTXNotificationType> jobNotifRemove = new Dictionary<string, ESRI.ArcGIS.JTX.IJTXNotificationType>();

        /// <summary>
        /// Pending spatial rule changes, keyed by rule name and handled the same way as the job
        /// pair.
        /// </summary>
        Dictionary<string, ESRI.ArcGIS.JTX.IJTXChangeRule> spatNotifAdd = new Dictionary<string, ESRI.ArcGIS.JTX.IJTXChangeRule>();
        Dictionary<string, ESRI.ArcGIS.JTX.IJTXChangeRule> spatNotifRemove = new Dictionary<string, ESRI.ArcGIS.JTX.IJTXChangeRule>();
        #endregion

        /// <summary>
        /// Linear scan from startPos for the first element equal to str, ignoring case; -1 when
        /// nothing matches, when the array is null or when str is null or empty.
        /// </summary>
        private int IndexOf(ESRI.ArcGIS.esriSystem.IStringArray array, string str, int startPos)
        {
            if ((array == null) || String.IsNullOrEmpty(str))
                return -1;
            for (int i = startPos; i < array.Count; ++i)
            {
                if (array.get_Element(i).Equals(str, StringComparison.CurrentCultureIgnoreCase))
                {
                    return i;
                }
            }

            return -1;
        }

        /// <summary>
        /// Any state other than Checked, including Indeterminate, becomes Checked.
        /// </summary>
        private void FlipCheckState(Infragistics.Win.UltraWinListView.UltraListViewItem item)
        {
            if (item.CheckState == CheckState.Checked)
                item.CheckState = CheckState.Unchecked;
            else
                item.CheckState = CheckState.Checked;
        }

		private void frmMultiSubscribe_Load(object sender, System.EventArgs e)
		{
            ESRI.ArcGIS.JTX.IJTXNotificationTypeSet nTypes = (m_ipDatabase.ConfigurationManager as ESRI.ArcGIS.JTX.IJTXNotificationConfiguration).NotificationTypes;
            for (int i = 0; i < nTypes.Count; i++)
            {
                ESRI.ArcGIS.JTX.IJTXNotificationType nType = nTypes[i];

                // The item's key and tag let the check handler recover the notification type to
                // subscribe or unsubscribe.
                Infragistics.Win.UltraWinListView.UltraListViewItem item = new Infragistics.Win.UltraWinListView.UltraListViewItem(nType.Type, new object[] { nType.SubjectTemplate });
                item.Key = nType.Type;
                item.Tag = nType;
                // Found means at least one subscriber equals the address, ignoring case.
                bool found = Array.Find<string>(nType.Subscribers, stringMatcher) != null;
                item.CheckState = found ? CheckState.Checked : CheckState.Unchecked;

                this.lstJobNotifications.Items.Add(item);
            }


            ESRI.ArcGIS.JTX.IJTXChangeRuleSet rules = ((ESRI.ArcGIS.JTX.IJTXDatabase2)m_ipDatabase).SpatialNotificationManager.ChangeRules;
            for (int i = 0; i < rules.Count; ++i)
            {
                ESRI.ArcGIS.JTX.IJTXChangeRule rule = rules[i];

                // Rules whose notifier is not an email notifier get no list item, because there is
                // no subscriber list to edit.
                ESRI.ArcGIS.JTX.IJTXEmailSpatialNotifier nfyr = rule.Notifier as ESRI.ArcGIS.JTX.IJTXEmailSpatialNotifier;
                if (nfyr != null)
                {
                    Infragistics.Win.UltraWinListView.UltraListViewItem item = new Infragistics.Win.UltraWinListView.UltraListViewItem(rule.Name, new object[] { rule.Description });
                    item.Key = rule.Name;
                    item.Tag = rule;
                    int whichOne = IndexOf(nfyr.Subscribers, lblEmailToSubscribe.Text, 0);
                    item.CheckState = (whichOne == -1) ? CheckState.Unchecked : CheckState.Checked;

                    this.lstSpatNotifications.Items.Add(item);
                }
            }
		}

		/// <summary>
		/// Applies the adds before the removes in each group. If one call throws, the rest of that
		/// group is skipped and an error is logged and shown.
		/// </summary>
		private void cmdOK_Click(object sender, System.EventArgs e)
		{
            try
            {
                foreach (ESRI.ArcGIS.JTX.IJTXNotificationType type in jobNotifAdd.Values)
                {
                    type.Subscribe(lblEmailToSubscribe.Text);
                    type.Store();
                }
                foreach (ESRI.ArcGIS.JTX.IJTXNotificationType type in jobNotifRemove.Values)
                {
                    type.UnSubscribe(lblEmailToSubscribe.Text);
                    type.Store();
                }
            }
            catch (Exception ex)
            {
                m_ipDatabase.LogMessage(5, 500, "Error updating subscribers for job notification: " + ex.Message);
                MessageBox.Show(Properties.Resources.ErrorUpdatingSubscribers, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            try
            {
                foreach (ESRI.ArcGIS.JTX.IJTXChangeRule rule in spatNotifAdd.Values)
                {
                    (rule.Notifier as ESRI.ArcGIS.JTX.IJTXEmailSpatialNotifier).Subscribers.Add(lblEmailToSubscribe.Text);
                    rule.Store();
                }
                foreach (ESRI.ArcGIS.JTX.IJTXChangeRule rule in spatNotifRemove.Values)
                {
                    ESRI.ArcGIS.esriSystem.IStringArray array = (rule.Notifier as ESRI.ArcGIS.JTX.IJTXEmailSpatialNotifier).Subscribers;

                    int ndx;
                    // Rescans from index 0 after each removal because later entries shift down, so
                    // every case-insensitive copy goes. For example, with subscribers [a, X, x]
                    // and address x: index 1 is removed giving [a, x], index 1 again giving [a],
                    // then -1 ends the loop.
                    while ((ndx = IndexOf(array, lblEmailToSubscribe.Text, 0)) != -1)
                    {
                        array.Remove(ndx);
                    }
                    rule.Store();
                }
            }
            catch (Exception ex)
            {
                m_ipDatabase.LogMessage(5, 500, "Error updating subscribers for spatial notification: " + ex.Message);
                MessageBox.Show(Properties.Resources.ErrorUpdatingSubscribers, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            this.DialogResult = DialogResult.Cancel;
            this.Hide();
		}

		private void cmdCancel_Click(object sender, System.EventArgs e)
		{
			this.Hide();
		}

        private void lstSpatNotifications_ItemCheckStateChanged(object sender, Infragistics.Win.UltraWinListView.ItemCheckStateChangedEventArgs e)
        {
            ESRI.ArcGIS.JTX.IJTXChangeRule rule = e.Item.Tag as ESRI.ArcGIS.JTX.IJTXChangeRule;
            // Checking an item that has a removal queued cancels that removal, since the address
            // is already subscribed; otherwise an add is queued. Unchecking mirrors this against
            // the add queue.
            if (e.Item.CheckState == CheckState.Checked)
            {
                if (spatNotifRemove.ContainsKey(rule.Name))
                {
                    spatNotifRemove.Remove(rule.Name);
                }
                else
                {
                    spatNotifAdd.Add(rule.Name, rule);
                }
            }
            else
            {
                if (spatNotifAdd.ContainsKey(rule.Name))
                {
                    spatNotifAdd.Remove(rule.Name);
                }
                else
                {
                    spatNotifRemove.Add(rule.Name, rule);
                }
            }
        }

        private void lstJobNotifications_ItemCheckStateChanged(object sender, Infragistics.Win.UltraWinListView.ItemCheckStateChangedEventArgs e)
        {
            ESRI.ArcGIS.JTX.IJTXNotificationType type = e.Item.Tag as ESRI.ArcGIS.JTX.IJTXNotificationType;
            if (e.Item.CheckState == CheckState.Checked)
            {
                if (jobNotifRemove.ContainsKey(type.Type))
                {
                    jobNotifRemove.Remove(type.Type);
                }
                else
                {
                    jobNotifAdd.Add(type.Type, type);
                }
            }
            else
            {
                if (jobNotifAdd.ContainsKey(type.Type))
                {
                    jobNotifAdd.Remove(type.Type);
                }
                else
                {
                    jobNotifRemove.Add(type.Type, type);
                }
            }
        }

        /// <summary>
        /// Double-clicking a row toggles its checkbox, so the whole row acts as the toggle.
        /// </summary>
        private void lstJobNotifications_ItemDoubleClick(object sender, Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs e)
        {
            FlipCheckState(e.Item);
        }

        private void lstSpatNotifications_ItemDoubleClick(object sender, Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs e)
        {
            FlipCheckState(e.Item);
        }

	}
}
