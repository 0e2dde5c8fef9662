// Example: ArcMap's part for the program's ArcMap add-ins. It creates an add-in's commands, tools, dockable
// windows and layer property pages, hands them the ArcMap stand-in (ArcMap.cs) and shows its window.
// Usage: ArcMapHost.exe <add-in> [--click x,y ...]   (--click: the current tool clicks the map at x,y)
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

        [STAThread]
        private static int Main(string[] args)
        {
            if (args.Length == 0 || !AddIns.ContainsKey(args[0]))
            {
                Console.Error.WriteLine("Usage: ArcMapHost.exe <" + string.Join("|", AddIns.Keys) + "> [--click x,y ...]");
                return 1;
            }
            ArcMapWindow window = new ArcMapWindow();
            AddIns[args[0]](window);
            window.Shown += (s, e) =>
            {
                for (int i = 1; i + 1 < args.Length; i += 2)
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
