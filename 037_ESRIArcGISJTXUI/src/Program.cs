/*
 * Entry point: binds the ArcGIS Desktop runtime, enables visual styles, then lets
 * MainForm.Initialize decide whether to run the message loop.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    static class Program
    {
        [STAThread]
        static void Main(string[] args)
        {
            // Binding must succeed before any ArcObjects object is created, such as the license
            // object in MainForm.Initialize.
            if (!ESRI.ArcGIS.RuntimeManager.Bind(ESRI.ArcGIS.ProductCode.Desktop))
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorDesktopBind);
                return;
            }
           
            System.Windows.Forms.Application.EnableVisualStyles();
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(false);

            MainForm mainForm = new MainForm();

            try
            {
                // A false result, after a registration or a failed start-up step, exits without
                // showing the form.
                if (mainForm.Initialize(args))
                    System.Windows.Forms.Application.Run(mainForm);
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message);
            }
        }
    }
}
