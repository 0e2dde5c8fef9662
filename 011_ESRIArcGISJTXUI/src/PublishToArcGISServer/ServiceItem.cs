/*
 * Holds one listed service's name, folder and status, each starting as an empty string;
 * GetExistingServices fills one per matching service it finds on the server.
 */
using System;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
    class ServiceItem
    {
        private String m_strServiceName = "";
        private String m_strServiceFolder = "";
        private String m_strStatus = "";

        public String ServiceName
        {
            get { return m_strServiceName; }
            set { m_strServiceName = value; }
        }

        /// <summary>
        /// Empty for services at the server root; otherwise the folder name, while ServiceName
        /// keeps only the part after the last slash.
        /// </summary>
        public String ServiceFolder
        {
            get { return m_strServiceFolder; }
            set { m_strServiceFolder = value; }
        }

        public String ServiceStatus
        {
            get { return m_strStatus; }
            set { m_strStatus = value; }
        }
    }
}
