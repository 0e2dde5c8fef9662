// Example: the workflow engine's part for the custom steps and step forms (045). On the active database it creates a
// step by its class, calls OnCreate, ValidateArguments and Execute on a job with the arguments given and shows the
// return code and the step's messages; it opens a step's argument editor (of 045 or of the UI core) as the step
// designer does, asks a question with a question form, deletes a job's version with DeleteVersionUI, and calls another
// node's workflow server as replication does, through the class the core creates (CallJTXServer).
// Usage: WorkflowEngine.exe run <step class> <job ID> [/arg:value ...]
//        WorkflowEngine.exe edit <step or editor class> [/arg:value ...]
//        WorkflowEngine.exe ask <question form class> "<question>|<title>[||note]" "<answer>=<value>|..."
//        WorkflowEngine.exe deleteversion <job ID>
//        WorkflowEngine.exe server export|since|import|nodes|deleteinfo|replicas|cleanup <server URL> [<date>|<file.jxl> [merge]|<file>]
using System;
using System.IO;
using System.Linq;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;

namespace WorkflowEngine
{
    internal static class Program
    {
        /// <summary>The step's messages, as the engine shows them.</summary>
        private class Feedback : IJTXCustomStepFeedback, IJTXLogUtilities
        {
            public void AddMessage(jtxCustomStepMessageType type, string message) { Console.WriteLine(type + ": " + message); }
            public void LogMessage(int level, int category, string message) { Console.WriteLine("Log " + level + ": " + message); }
        }

        [STAThread]
        private static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("Usage: WorkflowEngine.exe run <step> <job ID> [args] | edit <step or editor> [args] | ask <form> <question> <responses> | deleteversion <job ID> | server <call> <URL> [args]");
                return 1;
            }
            IJTXDatabase db = new JTXDatabaseManagerClass().GetActiveDatabase(false);
            // The program that runs the engine has filled the configuration cache with its database.
            ConfigurationCache.InitializeCache(db);
            // The core creates the server caller by its class ID.
            Type type = args[0] == "deleteversion" ? typeof(JTXDesktopSteps.DeleteVersionUI)
                : args[0] == "server" ? typeof(JTXDesktopSteps.CopyFile).Assembly.GetTypes().First(t => t.GUID == new Guid("6C65F707-F590-4192-9158-378786101A34"))
                : new[] { typeof(JTXDesktopSteps.CopyFile).Assembly, typeof(ESRI.ArcGIS.JTXUI.StepEditorForms.ExtPropsArgEditor).Assembly }.SelectMany(a => a.GetTypes()).First(t => t.Name == args[1] || t.FullName == args[1]);
            object[] argv = args.Skip(args[0] == "run" ? 3 : 2).Cast<object>().ToArray();
            IJTXJob job = args[0] == "run" || args[0] == "deleteversion" ? db.JobManager.GetJob(int.Parse(args[args[0] == "run" ? 2 : 1])) : null;
            int result = 0;
            try
            {
                switch (args[0])
                {
                    case "run":
                        IJTXCustomStep step = (IJTXCustomStep)Activator.CreateInstance(type);
                        step.OnCreate(db);
                        if (!step.ValidateArguments(ref argv))
                        {
                            Console.WriteLine("Invalid arguments; the step takes:" + Environment.NewLine + step.ArgumentDescriptions);
                            return 2;
                        }
                        IJTXCustomStepFeedback feedback = new Feedback();
                        Console.WriteLine("Return code: " + step.Execute(job.ID, 1, ref argv, ref feedback));
                        break;
                    case "edit":
                        object editor = Activator.CreateInstance(type, type.GetConstructors()[0].GetParameters().Length == 0 ? new object[0] : new object[] { db });
                        if (editor is IJTXCustomStep)
                        {
                            ((IJTXCustomStep)editor).OnCreate(db);
                            argv = ((IJTXCustomStep)editor).InvokeEditor(0, argv);
                        }
                        else
                        {
                            object[] call = { argv, null };
                            Console.WriteLine("Dialog result: " + type.GetMethod("ShowDialog", new[] { typeof(object[]), typeof(object[]).MakeByRefType() }).Invoke(editor, call));
                            argv = (object[])call[1];
                        }
                        Console.WriteLine("Arguments: " + string.Join(" ", argv));
                        break;
                    case "ask":
                        int response;
                        string note;
                        object form = Activator.CreateInstance(type);
                        string answer = form is IJTXQuestionStepForm ? ((IJTXQuestionStepForm)form).ShowQuestion(args[2], args[3], out response, out note)
                            : ((IJTXQuestionStepDropDownForm)form).ShowQuestion(args[2], args[3], out response, out note);
                        Console.WriteLine("Answer: " + answer + " (" + response + "), note: " + note);
                        break;
                    case "deleteversion":
                        Console.WriteLine("Deleted: " + new JTXDesktopSteps.DeleteVersionUI().DeleteVersionWithPrompt(job));
                        break;
                    case "server":
                        IJTXCallJTXServer server = (IJTXCallJTXServer)Activator.CreateInstance(type);
                        Feedback log = new Feedback();
                        server.InitializeLogging(log);
                        string url = args.Length > 2 ? args[2] : "";
                        switch (args[1])
                        {
                            case "export": Console.WriteLine(server.ExportDatabase(url, log)); break;
                            case "since": Console.WriteLine(server.ExportDatabaseSince(url, DateTime.Parse(args[3]), log)); break;
                            case "import": Console.WriteLine("Imported at " + server.ImportDatabase(url, args.Length > 4 && args[4] == "merge", File.ReadAllText(args[3]), log).ToString("s") + " (UTC)"); break;
                            case "deleteinfo": Console.WriteLine("Result: " + server.DeleteReplicationInfo(url)); break;
                            case "replicas": Console.WriteLine("Created: " + server.CreateJobReplicas(url) + ", synchronized: " + server.SynchronizeJobReplicas(url)); break;
                            case "cleanup": Console.WriteLine("Result: " + server.CleanupReplicationOutput(url, args[3])); break;
                        }
                        if (args[1] == "deleteinfo" || args[1] == "nodes")
                        {
                            IJTXReplicationNodeSet nodes = server.GetReplicationNodes(url, log);
                            Console.WriteLine("Replication nodes: " + nodes.Count);
                            for (int i = 0; i < nodes.Count; i++)
                                Console.WriteLine("  " + nodes[i].ID + " " + nodes[i].Name + " " + nodes[i].ServerURL + (nodes[i].IsParent ? " parent" : "") + ", last synchronized " + nodes[i].LastSync.ToString("s"));
                        }
                        break;
                }
            }
            catch (Exception ex)
            {
                if (ex is System.Reflection.TargetInvocationException)
                    ex = ex.InnerException;
                Console.WriteLine("The step failed: " + ex.GetType().Name + ": " + ex.Message);
                result = 3;
            }
            if (job != null)
            {
                Console.WriteLine("Job " + job.ID + " (" + job.Name + "): version '" + job.VersionName + "', attachments:");
                for (int i = 0; i < job.Attachments.Count; i++)
                    Console.WriteLine("  " + job.Attachments[i].Folder + " (" + job.Attachments[i].StoreType + ")");
            }
            return result;
        }
    }
}
