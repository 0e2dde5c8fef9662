// Example: ArcMap's part for the program's ArcMap add-ins. It creates the commands, tools, dockable windows and
// layer property pages of each add-in named, hands them the ArcMap stand-in (ArcMap.cs) and shows its one window.
// It also stands for ArcCatalog, previewing a file, and for the task assistant's configuration utility.
// Usage: ArcMapHost.exe <add-in> [<add-in> ...] [--click x,y ...]   (--click: the current tool clicks the map at x,y)
//        ArcMapHost.exe catalog <file> | taconfig
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace ArcMapHost
{
    internal static class Program
    {
        /// <summary>The add-ins this example loads, by the name given on the command line.</summary>
        private static readonly Dictionary<string, Action<ArcMapWindow>> AddIns = new Dictionary<string, Action<ArcMapWindow>>
        {
            { "history", HistoryTools.Load },
            { "admin", AdminToolbar.Load },
            { "taskassistant", TaskAssistant.Load },
        };

        /// <summary>The other programs this example stands for, by the name given on the command line.</summary>
        private static readonly Dictionary<string, Func<string[], Form>> Programs = new Dictionary<string, Func<string[], Form>>
        {
            { "catalog", args => args.Length > 1 ? Catalog.Show(args[1]) : null },
            { "taconfig", args => new Esri.Dorvito.Apps.TaskAssistantSDK.frmConfigurationManager() },
        };

        [STAThread]
        private static int Main(string[] args)
        {
            Form program = args.Length > 0 && Programs.ContainsKey(args[0]) ? Programs[args[0]](args) : null;
            if (program != null)
            {
                Application.Run(program);
                return 0;
            }
            int addIns = args.TakeWhile(AddIns.ContainsKey).Count();
            if (addIns == 0)
            {
                Console.Error.WriteLine("Usage: ArcMapHost.exe <" + string.Join("|", AddIns.Keys) + "> [<add-in> ...] [--click x,y ...] | catalog <file> | taconfig");
                return 1;
            }
            ArcMapWindow window = new ArcMapWindow();
            foreach (string addIn in args.Take(addIns))
                AddIns[addIn](window);
            window.Shown += (s, e) =>
            {
                for (int i = addIns; i + 1 < args.Length; i += 2)
                    if (args[i] == "--click")
                    {
                        double[] xy = args[i + 1].Split(',').Select(v => double.Parse(v, CultureInfo.InvariantCulture)).ToArray();
                        window.ClickMap(xy[0], xy[1]);
                    }
            };
            Application.Run(window);
            return 0;
        }
    }
}
