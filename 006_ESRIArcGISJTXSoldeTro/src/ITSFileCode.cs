namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// <para/>
    /// <para><b> Title: ITSFileCode Enumeration <see cref="T:ESRI.ArcGIS.JTX.SoldeTro.ITSFileCode" /></b></para>
    /// <para><b> Description:</b> Values for indicating the operation success or failure.</para>
    /// </summary>
    [Guid("E60EFDFA-367A-4625-8A60-E421D5530FA2")]
    public enum ITSFileCode
    {
        /// <summary>
        /// The file operation succeeded.
        /// </summary>
        ITS_FILE_OK,

        /// <summary>
        /// The file could not be opened.
        /// </summary>
        ITS_FILE_COULD_NOT_OPEN = 2,

        /// <summary>
        /// The file could not be closed.
        /// </summary>
        ITS_FILE_COULD_NOT_CLOSE,

        /// <summary>
        /// Read from stream error
        /// </summary>
        ITS_FILE_ERROR_READING_STREAM,

        /// <summary>
        /// Write to stream error
        /// </summary>
        ITS_FILE_ERROR_WRITING_STREAM,

        /// <summary>
        /// NULL input specified to save/load
        /// </summary>
        ITS_FILE_NULL_INPUT,

        /// <summary>
        /// NULL output specified to save/load
        /// </summary>
        ITS_FILE_NULL_OUTPUT,

        /// <summary>
        /// The required file loader/saver could not get its license
        /// </summary>
        ITS_FILE_NO_LICENSE,

        /// <summary>
        /// The validation of the input failed
        /// </summary>
        ITS_FILE_VALIDATION_ERROR,

        /// <summary>
        /// The file operation failed because the lack of memory.
        /// </summary>
        ITS_FILE_OUT_OF_MEMORY_ERROR
    }



}
