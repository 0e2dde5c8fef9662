/*
 * Carries one geoprocessing message, with its text, message type and error code, as event data,
 * and declares the handler delegate that receives it.
 */
using ESRI.ArcGIS.Geodatabase;
using System;

namespace ESRI.ArcGIS.JTXUI
{
    public sealed class JTXGPMessageEventArgs : EventArgs
    {
        /// <summary>
        /// An instance made this way holds an empty message, the Empty message type and error code
        /// -1.
        /// </summary>
        public JTXGPMessageEventArgs()
        {
        }

        public JTXGPMessageEventArgs(string message, esriGPMessageType messageType, int errorCode)
            : this()
        {
            m_message = message;
            m_messageType = messageType;
            m_errorCode = errorCode;
        }

        public string Message
        {
            get { return m_message; }
            set { m_message = value; }
        }
        private string m_message = string.Empty;

        public esriGPMessageType MessageType
        {
            get { return m_messageType; }
            set { m_messageType = value; }
        }
        private esriGPMessageType m_messageType = esriGPMessageType.esriGPMessageTypeEmpty;

        public int ErrorCode
        {
            get { return m_errorCode; }
            set { m_errorCode = value; }
        }

        private int m_errorCode = -1;
    }

    /// <summary>
    /// Follows the standard sender-plus-arguments event signature.
    /// </summary>
    public delegate void JTXGPMessageEventHandler(object sender, JTXGPMessageEventArgs e);

}
