using ESRI.ArcGIS.Geoprocessing;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Collects the messages of a geoprocessing run: their text, and whether one of them reported a failure.
    /// </summary>
    internal class JTXGPCallback : IGeoProcessorEvents
    {
        private readonly System.Text.StringBuilder m_messages = new System.Text.StringBuilder();

        public event JTXGPMessageEventHandler MessageAdded;

        public string Messages
        {
            get { return m_messages.ToString(); }
        }

        public bool FailureMessages { get; private set; }

        /// <summary>Called by the geoprocessor for each message of the run; a failure marks the run failed.</summary>
        public void AddMessage(JTXGPMessageEventArgs message, bool failure)
        {
            m_messages.AppendLine(message.Message);
            FailureMessages |= failure;
            if (MessageAdded != null)
                MessageAdded(this, message);
        }
    }
}
