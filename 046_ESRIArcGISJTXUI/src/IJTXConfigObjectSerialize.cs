using System;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigObjectSerialize.
    /// </summary>
    internal interface IJTXConfigObjectSerialize
    {
        /// <summary>
        /// Check Serializable before calling Serialize on the object.
        /// </summary>
        bool Serializable { get; }
        string Serialize();
    }
}
