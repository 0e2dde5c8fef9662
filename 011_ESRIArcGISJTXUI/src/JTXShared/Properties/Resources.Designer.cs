namespace ESRI.ArcGIS.JTXUI.JTXShared.Properties {
    /// <summary>
    /// A strongly-typed resource class, for looking up localized strings, etc.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resources {
        private static global::System.Resources.ResourceManager resourceMan;
        private static global::System.Globalization.CultureInfo resourceCulture;

        internal Resources() {
        }

        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    resourceMan = new global::System.Resources.ResourceManager("ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Globalization.CultureInfo Culture {
            get { return resourceCulture; }
            set { resourceCulture = value; }
        }

        internal static string BrowseRevBatchJob {
            get { return ResourceManager.GetString("BrowseRevBatchJob", resourceCulture); }
        }
        internal static string CmbSelectDataWS {
            get { return ResourceManager.GetString("CmbSelectDataWS", resourceCulture); }
        }
        internal static string DUPLICATECHECKINGDATABASE {
            get { return ResourceManager.GetString("DUPLICATECHECKINGDATABASE", resourceCulture); }
        }
        internal static string DUPLICATECHECKINGNONE {
            get { return ResourceManager.GetString("DUPLICATECHECKINGNONE", resourceCulture); }
        }
        internal static string DUPLICATECHECKINGSESSION {
            get { return ResourceManager.GetString("DUPLICATECHECKINGSESSION", resourceCulture); }
        }
        internal static string EnterSessionName {
            get { return ResourceManager.GetString("EnterSessionName", resourceCulture); }
        }
        internal static string ErrorEnterRevWSVersionName {
            get { return ResourceManager.GetString("ErrorEnterRevWSVersionName", resourceCulture); }
        }
        internal static string ErrorSelectBatchDataWS {
            get { return ResourceManager.GetString("ErrorSelectBatchDataWS", resourceCulture); }
        }
        internal static string ErrorSelectRbj {
            get { return ResourceManager.GetString("ErrorSelectRbj", resourceCulture); }
        }
        internal static string ErrosRevWSMissingVersion {
            get { return ResourceManager.GetString("ErrosRevWSMissingVersion", resourceCulture); }
        }
        internal static string JOBParentVersionToken {
            get { return ResourceManager.GetString("JOBParentVersionToken", resourceCulture); }
        }
        internal static string JobVersionToken {
            get { return ResourceManager.GetString("JobVersionToken", resourceCulture); }
        }
        internal static string None {
            get { return ResourceManager.GetString("None", resourceCulture); }
        }
        internal static string SelectBatchJobDataVersion {
            get { return ResourceManager.GetString("SelectBatchJobDataVersion", resourceCulture); }
        }
        internal static string SelectFileWS {
            get { return ResourceManager.GetString("SelectFileWS", resourceCulture); }
        }
        internal static string SelectWMXDataConnection {
            get { return ResourceManager.GetString("SelectWMXDataConnection", resourceCulture); }
        }
        internal static string SpecifyDuplicateCheckingOption {
            get { return ResourceManager.GetString("SpecifyDuplicateCheckingOption", resourceCulture); }
        }
        internal static string SpecifySessionUserName {
            get { return ResourceManager.GetString("SpecifySessionUserName", resourceCulture); }
        }
        internal static System.Drawing.Bitmap TokenBuilder {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("TokenBuilder", resourceCulture); }
        }
        internal static System.Drawing.Bitmap c1 {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("c1", resourceCulture); }
        }
        internal static System.Drawing.Bitmap c2 {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("c2", resourceCulture); }
        }
        internal static System.Drawing.Bitmap e1 {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("e1", resourceCulture); }
        }
        internal static System.Drawing.Bitmap e2 {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("e2", resourceCulture); }
        }
    }
}
