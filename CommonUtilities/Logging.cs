namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    /// <summary>The levels that IJTXDatabase.LogMessage takes; a message is written when the log level reaches it.</summary>
    public static class LogSeverity
    {
        public const int Debug = 5;
    }

    /// <summary>The categories that IJTXDatabase.LogMessage takes, by the part that writes the message.</summary>
    public static class LogCategory
    {
        public const int ConfigurationManagerForm = 1200;
    }
}
