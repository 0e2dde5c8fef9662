namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigAttribute.
    /// </summary>
    internal interface IJTXConfigAttribute
    {
        /// <summary>
        /// The Name of the property - how it will dislay in the Property Grid Browser
        /// </summary>
        string Name { get; }
        /// <summary>
        /// The Value of the property - will be .ToString() and presented in Property Grid Browser
        /// </summary>
        object Value { get; }
    }
}
