/*
 * Tests step-argument parsing, registry-driven folder and log settings, connection-file copying,
 * locale setup, the configuration cache and text helpers. Tests that change HKLM or HKCU go
 * through WithValues, which snapshots a registry key's values and restores them afterwards. File
 * tests work in GUID-named temp folders and delete them in finally blocks. The cache test builds a
 * private database from SampleDatabase.xml, makes it active, then reads the current user's
 * privileges and groups.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// xUnit runs tests in one collection one at a time, which matters here because the registry,
/// thread culture and static cache are shared.
/// </summary>
[Collection("WinForms")]
public class CommonUtilitiesTests
{
    const string MachineKey = @"Software\ESRI\WMX\10.8";

    /// <summary>Runs the action with registry values set, then puts the key's values back as they were.</summary>
    static void WithValues(RegistryKey root, string path, Action<RegistryKey> action)
    {
        // The snapshot is taken before the action runs, so the restore step has the original
        // values even if the action clears the key.
        Dictionary<string, object> saved;
        using (RegistryKey key = root.CreateSubKey(path))
            saved = key.GetValueNames().ToDictionary(n => n, n => key.GetValue(n));
        try
        {
            using (RegistryKey key = root.CreateSubKey(path))
                action(key);
        }
        finally
        {
            // Every current value is deleted before the saved ones are written back, so values the
            // action added do not survive.
            using (RegistryKey key = root.CreateSubKey(path))
            {
                foreach (string n in key.GetValueNames()) key.DeleteValue(n);
                foreach (var kv in saved) key.SetValue(kv.Key, kv.Value);
            }
        }
    }

    static string NewFolder()
    {
        // The "N" format gives 32 hex digits with no hyphens, so each call makes a distinct folder
        // that the caller must delete.
        string dir = Path.Combine(Path.GetTempPath(), "p004_" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        return dir;
    }

    [Fact]
    public void GetArgumentReadsTheOptionsAsTheProgramsPassThem()
    {
        object[] args = { "/databasealias:Sample", @"/register:C:\Data\Site.jtc", "/importpackage:\"my package.wpk\"" };
        string value;
        // The name matches without the slash and colon. Passing true strips surrounding quotes, as
        // the importpackage pair below shows.
        Assert.True(StepUtilities.GetArgument(ref args, "register", true, out value));
        Assert.Equal(@"C:\Data\Site.jtc", value);
        // Different casing from "/databasealias" still matches, so lookup ignores case.
        Assert.True(StepUtilities.GetArgument(ref args, "DatabaseAlias", true, out value));
        Assert.Equal("Sample", value);
        Assert.True(StepUtilities.GetArgument(ref args, "importpackage", true, out value));
        Assert.Equal("my package.wpk", value);
        Assert.True(StepUtilities.GetArgument(ref args, "importpackage", false, out value));
        Assert.Equal("\"my package.wpk\"", value);
        // A name that only shares a prefix with an argument is not found, and value comes back as
        // an empty string.
        Assert.False(StepUtilities.GetArgument(ref args, "register2", true, out value));
        Assert.Equal("", value);
    }

    [Fact]
    public void CreatedArgumentsSplitAndReadBack()
    {
        // Both values with spaces come back whole after the text is joined and split, so quoting
        // survives the round trip.
        string text = TextUtilities.VariantsToString(new[] {
            StepUtilities.CreateSingleArgument("toolbox", "My Tools.tbx"), StepUtilities.CreateFlagArgument("attach"),
            StepUtilities.CreateDoubleArgument("param", "in", "a b"), StepUtilities.CreateDoubleArgument("param", "out", "c") });
        object[] args = StepUtilities.SplitArguments(text);
        Assert.Equal(4, args.Length);

        string value;
        Assert.True(StepUtilities.GetArgument(ref args, "toolbox", true, out value));
        Assert.Equal("My Tools.tbx", value);
        Assert.True(StepUtilities.GetArgument(ref args, "attach", true, out value));
        string[] names, values;
        // The repeated "param" argument yields parallel name and value arrays in the order they
        // were given.
        Assert.True(StepUtilities.GetDoubleArguments(ref args, "param", true, out names, out values));
        Assert.Equal(new[] { "in", "out" }, names);
        Assert.Equal(new[] { "a b", "c" }, values);

        Assert.True(StepUtilities.AreArgumentNamesValid(ref args, new[] { "toolbox", "ATTACH", "param" }));
        // False because "attach" is present but not listed, so every argument name must appear in
        // the list.
        Assert.False(StepUtilities.AreArgumentNamesValid(ref args, new[] { "toolbox", "param" }));
        object[] malformed = { "toolbox:x" };
        // Without the leading slash the argument is rejected even though its name is allowed.
        Assert.False(StepUtilities.AreArgumentNamesValid(ref malformed, new[] { "toolbox" }));
    }

    [Fact]
    public void FoldersAndLogLevelComeFromTheRegistry()
    {
        WithValues(Registry.LocalMachine, MachineKey, key =>
        {
            // Clearing the key tests the defaults: log level 0 and the config file beside the test
            // binaries.
            foreach (string n in key.GetValueNames()) key.DeleteValue(n);
            Assert.Equal(0, JTXUtilities.GetJTXLogLevel());
            Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "jtxuiconfig.xml"), JTXUtilities.GetJTXConfigFilePath());

            Environment.SetEnvironmentVariable("P004_ROOT", "/srv/wmx");
            // The environment variable in ConnPath is expanded, giving "/srv/wmx/Connections".
            key.SetValue("ConnPath", "%P004_ROOT%/Connections");
            key.SetValue("JobsPath", "/srv/jobs");
            key.SetValue("InstallDir", "/opt/wmx");
            key.SetValue("LogLevel", 3);
            Assert.Equal("/srv/wmx/Connections", JTXUtilities.GetJTXConnectionDirectory());
            Assert.Equal("/srv/jobs", JTXUtilities.GetJTXJobsDirectory());
            // The config file is looked for in a "bin" folder under InstallDir.
            Assert.Equal(Path.Combine("/opt/wmx", "bin", "jtxuiconfig.xml"), JTXUtilities.GetJTXConfigFilePath());
            Assert.Equal(3, JTXUtilities.GetJTXLogLevel());
        });
    }

    [Fact]
    public void ExistingConnectionFilesAreCopiedIntoTheConnectionFolder()
    {
        // The source is the real per-user app-data folder, so only files with the P004 prefix are
        // created there, and they are removed in finally.
        string source = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER);
        Directory.CreateDirectory(source);
        string target = NewFolder();
        string old = Path.Combine(source, "P004Old.jtc"), kept = Path.Combine(source, "P004Kept.jtc");
        try
        {
            File.WriteAllText(old, "old");
            File.WriteAllText(kept, "stale");
            File.WriteAllText(Path.Combine(target, "P004Kept.jtc"), "registered");
            // The target already holds a newer P004Kept.jtc, and the test expects it left alone,
            // while P004Old.jtc, absent from the target, is copied.
            File.SetLastWriteTimeUtc(kept, DateTime.UtcNow.AddDays(-1));
            WithValues(Registry.LocalMachine, MachineKey, key =>
            {
                key.SetValue("ConnPath", target);
                JTXUtilities.CopyExistingConnectionFiles();
            });
            Assert.Equal("old", File.ReadAllText(Path.Combine(target, "P004Old.jtc")));
            Assert.Equal("registered", File.ReadAllText(Path.Combine(target, "P004Kept.jtc")));
        }
        finally
        {
            File.Delete(old);
            File.Delete(kept);
            Directory.Delete(target, true);
        }
    }

    [Fact]
    public void SetLocaleKeepsTheCultureButWritesNumbersInvariantly()
    {
        // The thread culture is restored in finally so a German culture does not leak into later
        // tests on this thread.
        CultureInfo before = Thread.CurrentThread.CurrentCulture;
        try
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("de-DE");
            JTXUtilities.SetLocale();
            // Under de-DE this would normally print "1,5"; SetLocale keeps the culture name but
            // makes numbers use a dot.
            Assert.Equal("1.5", 1.5.ToString());
            Assert.Equal("de-DE", Thread.CurrentThread.CurrentCulture.Name);
        }
        finally { Thread.CurrentThread.CurrentCulture = before; }
    }

    [Fact]
    public void ConfigurationCacheAnswersTheCurrentUsersPrivileges()
    {
        // The sample database, with its technician alice renamed to the user running the test.
        string dir = NewFolder();
        string xml = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"));
        // Renaming alice to the current Windows user makes the cache treat that technician as the
        // person running the test.
        File.WriteAllText(Path.Combine(dir, "Data.xml"), xml.Replace("\"root\"", "\"p004admin\"").Replace("\"alice\"", "\"" + Environment.UserName + "\""));
        // The alias "P004" given to SetActiveDatabase below matches this file's name in the folder
        // that ConnPath points to.
        File.WriteAllText(Path.Combine(dir, "P004.jtc"), "<JTXConnection dataFile=\"Data.xml\"/>");
        try
        {
            // The nested call also snapshots HKCU\Environment, so values left there by the
            // activation calls are put back.
            WithValues(Registry.LocalMachine, MachineKey, key =>
            WithValues(Registry.CurrentUser, "Environment", env =>
            {
                key.SetValue("ConnPath", dir);
                new JTXDatabaseConnectionManagerClass().SetActiveDatabase("P004");
                IJTXDatabase db = new JTXDatabaseManagerClass().GetActiveDatabase(true);
                // Invalidating first stops a cache filled by an earlier test from being reused
                // instead of this database.
                ConfigurationCache.InvalidateCache();
                ConfigurationCache.InitializeCache(db);

                Assert.True(ConfigurationCache.IsInitialized);
                Assert.Equal("Alice Martin", ConfigurationCache.GetCurrentJTXUser().FullName);
                Assert.True(ConfigurationCache.HasPrivilege(Constants.PRIV_CREATE_JOB));
                Assert.True(ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_INDIVIDUAL_JOB_ASSIGN));
                Assert.False(ConfigurationCache.HasPrivilege(Constants.PRIV_MANAGE_WORKFLOW));
                Assert.False(ConfigurationCache.CurrentUserIsAdministrator);
                Assert.Equal(new[] { "Technicians" }, ConfigurationCache.GetMyGroups());
                // Both sides are sorted because the dictionary's key order is not asserted.
                Assert.Equal(new[] { "bob", Environment.UserName }.OrderBy(k => k), ConfigurationCache.GetUsersInUsersGroups().Keys.OrderBy(k => k));
                Assert.Equal("Bob Stone", ConfigurationCache.GetFullnameFromUsername("bob"));
                Assert.Equal("bob", ConfigurationCache.GetUsernameFromFullName("Bob Stone"));
                Assert.NotNull(ConfigurationCache.GetActivityType(Constants.ACTTYPE_COMMENT));
                Assert.Null(ConfigurationCache.GetActivityType("NoSuchActivity"));
                Assert.True(ConfigurationCache.AutoStatusAssign);
                Assert.Equal(new[] { 0, 1, 2 }, ConfigurationCache.GetPrioritiesSortedByPriority().Keys);
            }));
        }
        finally
        {
            // Clearing the cache again keeps data from the deleted folder out of later tests.
            ConfigurationCache.InvalidateCache();
            Directory.Delete(dir, true);
        }
    }

    [Fact]
    public void TextHelpersFollowTheirFormats()
    {
        // Pairs are split on '|' and '=', and keys keep their input order; a pair with no '='
        // throws FormatException.
        Assert.Equal(new[] { "Yes", "No" }, TextUtilities.ParseQAResponseStream("Yes=1|No=0").Keys);
        Assert.Equal(0, TextUtilities.ParseQAResponseStream("Yes=1|No=0")["No"]);
        Assert.Throws<FormatException>(() => TextUtilities.ParseQAResponseStream("Yes|No"));
        // Entries are trimmed and blank ones are dropped.
        Assert.Equal(new[] { "a", "b" }, TextUtilities.ConvertCommaDelimitedStringToList(" a, ,b"));
        Assert.True(TextUtilities.ContainsInvalidCharacters("step'1"));
        Assert.False(TextUtilities.ContainsInvalidCharacters("Step 1"));
        var sb = new System.Text.StringBuilder("<a>x\u0001y</a>");
        // The control character U+0001 is removed in place while the markup is left untouched.
        JTXUtilities.MakeStringXMLSafe(sb);
        Assert.Equal("<a>xy</a>", sb.ToString());
        Assert.Equal(jtxJobTypeState.jtxJobTypeStateRetired, JTXUtilities.JobTypeStateFromString(JTXUtilities.JobTypeStateToString(jtxJobTypeState.jtxJobTypeStateRetired)));
        Assert.Throws<ArgumentException>(() => JTXUtilities.JobTypeStateFromString("Gone"));
    }
}
