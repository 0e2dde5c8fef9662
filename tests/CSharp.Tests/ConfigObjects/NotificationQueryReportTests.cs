/*
 * Exercises the notification, query and report folders of the configuration manager through the
 * shared partial-class helpers. Each change is checked both in the folder rows and in the matching
 * configuration or notification manager. Spatial rules are checked through their email
 * subscribers, and job notification types also through an edit of two items at once. Queries are
 * driven through their own dialogs by control name, and reports are checked through their
 * hierarchy path, which decides the folder they list under.
 */
extern alias JTXConfigManager;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.QueryBuilder;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.Commands;
using Xunit;
using IJTXConfigObject = JTXConfigManager::ESRI.ArcGIS.JTXUI.IJTXConfigObject;
using Res = JTXConfigManager::ESRI.ArcGIS.JTXUI.Properties.Resources;

/// <summary>The notifications (spatial rules, job notification types, activity types), the query folders and queries, and the reports.</summary>
public partial class ConfigObjectTests
{
    /// <summary>
    /// Returns the email subscribers of the spatial change rule with the given name. It walks the
    /// rule set and then the subscriber collection by index, and Single throws unless exactly one
    /// rule has that name.
    /// </summary>
    string[] Subscribers(string name)
    {
        IJTXChangeRuleSet rules = ((IJTXDatabase2)Db).SpatialNotificationManager.ChangeRules;
        IJTXChangeRule rule = Enumerable.Range(0, rules.Count).Select(i => rules[i]).Single(r => r.Name == name);
        var subscribers = ((IJTXEmailSpatialNotifier)rule.Notifier).Subscribers;
        return Enumerable.Range(0, subscribers.Count).Select(subscribers.get_Element).ToArray();
    }

    [Fact]
    public void SpatialNotificationRulesAreAddedEditedAndDeleted()
    {
        string rules = In(Res.NotificationsFolder, Res.SpatNotifFolder);
        // Subscribers are entered one per line, and they come back as two separate entries.
        Add(rules, Fill(("txtName", "Road changes"), ("txtDescription", "Streets edited"), ("txtSubscribers", "ann@example.com" + Environment.NewLine + "ben@example.com")));
        Assert.Contains("Road changes|Streets edited", Rows(rules));
        Assert.Equal(new[] { "ann@example.com", "ben@example.com" }, Subscribers("Road changes"));
        // One edit renames the rule and replaces its subscribers, leaving only the new list.
        Edit(rules + "\\Road changes", Fill(("txtName", "Street changes"), ("txtSubscribers", "ben@example.com")));
        Assert.Contains("Street changes|Streets edited", Rows(rules));
        Assert.Equal(new[] { "ben@example.com" }, Subscribers("Street changes"));
        Delete(rules + "\\Street changes");
        // After the delete only the sample rule remains.
        Assert.Equal(new[] { "Parcel changes|Parcels edited in district 4" }, Rows(rules));
    }

    [Fact]
    public void JobNotificationTypesAreAddedEditedOneOrSeveralAtOnceAndDeletedAndATakenNameIsRefused()
    {
        string types = In(Res.NotificationsFolder, Res.JobNotificationsFolder);
        Add(types, Fill(("txtName", "JobOverdue"), ("txtSubject", "Job [JOB:ID] is overdue"), ("txtSubscribers", "ann@example.com")));
        Assert.Contains("JobOverdue|Job [JOB:ID] is overdue", Rows(types));
        // JobClosed already exists in the sample data, so renaming to it is refused.
        Assert.Equal(Res.ErrorOtherName, Refused(a => Edit(types + "\\JobOverdue", a), ("txtName", "JobClosed")));
        // Takes the config objects from the tags of both nodes and invokes the first with the
        // whole list, so one dialog edits both types.
        List<IJTXConfigObject> both = new[] { "JobOverdue", "JobClosed" }.Select(n => (IJTXConfigObject)At(types + "\\" + n).Tag).ToList();
        Answering(() => both[0].Invoke(both), Fill(("txtSubscribers", "boss@example.com")));
        var config = (IJTXNotificationConfiguration)Db.ConfigurationManager;
        // After the shared edit, JobOverdue keeps its own subscriber and gains the new one, while
        // JobClosed lists only the new one.
        Assert.Equal(new[] { "ann@example.com", "boss@example.com" }, config.GetNotificationType("JobOverdue").Subscribers.OrderBy(s => s));
        Assert.Equal(new[] { "boss@example.com" }, config.GetNotificationType("JobClosed").Subscribers);
        // The shared edit leaves JobClosed's subject as it was.
        Assert.Contains("JobClosed|Job [JOB:ID] closed", Rows(types));
        Delete(types + "\\JobOverdue");
        Assert.Null(config.GetNotificationType("JobOverdue"));
    }

    [Fact]
    public void ActivityTypesAreAddedEditedAndDeletedAndAnEmptyNameIsRefused()
    {
        string activities = In(Res.NotificationsFolder, Res.ActivityTypesFolder);
        Add(activities, Fill(("txtName", "Inspection"), ("txtDescription", "Site visit")));
        Assert.Contains("Inspection|Site visit", Rows(activities));
        Edit(activities + "\\Inspection", Fill(("txtDescription", "Site inspection")));
        Assert.Contains("Inspection|Site inspection", Rows(activities));
        Assert.Equal(Res.SpecifyName, Refused(a => Add(activities, a), ("txtName", "")));
        Delete(activities + "\\Inspection");
        Assert.Null(Db.ConfigurationManager.GetActivityType("Inspection"));
    }

    [Fact]
    public void QueryFoldersAndQueriesAreAddedRenamedClonedAndDeleted()
    {
        // folder is the path the new query folder will have once it is renamed below.
        string queries = In(Res.MainQueriesFolder, Res.PublicQueriesFolder), folder = queries + "\\Finished jobs";
        // Makes a dialog callback that types the given text into m_name and presses the form's
        // AcceptButton.
        Func<string, Func<Form, DialogResult>> name = text => form =>
        {
            Get<TextBox>(form, "m_name").Text = text;
            ((Button)form.AcceptButton).PerformClick();
            return DialogResult.None;
        };
        Click<AddQueryContainerCommand>(queries, name("Closed jobs"));
        Assert.Contains("Closed jobs", Rows(queries));
        // Invoking the selected folder node opens its rename dialog, which is answered with the
        // new name.
        Answering(Select(queries + "\\Closed jobs").Invoke, name("Finished jobs"));
        Assert.Equal(new[] { "Finished jobs", "Open jobs" }, Rows(queries).OrderBy(r => r));
        Add(folder, form =>
        {
            Get<TextBox>(form, "textBox_queryName").Text = "Closed this year";
            // Before OK, the field chooser is loaded with two job columns given as a
            // comma-separated string.
            Get<QueryFieldChooserControl>(form, "queryFieldChooserControl").LoadFieldsFromString("", "JTX_JOBS.JOB_ID,JTX_JOBS.JOB_NAME");
            Get<Button>(form, "button_okay").PerformClick();
            return DialogResult.None;
        });
        Edit(folder + "\\Closed this year", form =>
        {
            Get<TextBox>(form, "textBox_queryName").Text = "Closed in 2026";
            Get<Button>(form, "button_okay").PerformClick();
            return DialogResult.None;
        });
        Click<CloneJobQuery>(folder + "\\Closed in 2026");
        // The clone is named with a literal Copy of prefix and sits in the same folder.
        Assert.Equal(new[] { "Closed in 2026", "Copy of Closed in 2026" }, Rows(folder).OrderBy(r => r));
        Delete(folder + "\\Closed in 2026");
        Assert.Equal(new[] { "Copy of Closed in 2026" }, Rows(folder));
        // Deleting the folder also removes the query copy inside it, leaving only the sample
        // folder.
        Delete(folder);
        Assert.Equal(new[] { "Open jobs" }, Rows(queries));
    }

    [Fact]
    public void ReportsAreAddedToTheFolderChosenMovedAndDeleted()
    {
        // Report folders come from each report's Hierarchy, and Jobs is a folder of the sample
        // data.
        string jobs = In(Res.ReportsFolder, "Jobs");
        Add(jobs, Fill(("txtName", "Closed jobs"), ("txtTitle", "Jobs closed"), ("txtDescription", "Jobs closed this month")));
        Assert.Contains("Closed jobs|Jobs closed this month", Rows(jobs));
        IJTXReportSet reports = ((IJTXConfiguration2)Db.ConfigurationManager).ReportManager.GetReports();
        IJTXReport report;
        // Steps through the report set until it reaches the report just added.
        while ((report = reports.Next()).Name != "Closed jobs") { }
        // A report added in the Jobs folder gets the hierarchy /Jobs.
        Assert.Equal("/Jobs", report.Hierarchy);
        // Changing the hierarchy moves the report into a Closed subfolder of Jobs and out of Jobs
        // itself.
        Edit(jobs + "\\Closed jobs", Fill(("txtHierarchy", "/Jobs/Closed")));
        Assert.Equal(new[] { "Closed jobs|Jobs closed this month" }, Rows(jobs + "\\Closed"));
        Assert.DoesNotContain("Closed jobs|Jobs closed this month", Rows(jobs));
        Delete(jobs + "\\Closed\\Closed jobs");
        Assert.DoesNotContain(Rows(jobs), r => r.StartsWith("Closed"));
    }
}
