/*
 * Lists the kinds of value an input dialog can ask for: integer 1, float 2, string 3. No member
 * has the value 0, so default(ITSEInputDialogType) is unnamed.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("A35644B7-ACBC-4BAB-B2C7-AF0E8939E59E")]
    public enum ITSEInputDialogType
    {
        ITSE_FLOAT_INPUT = 2,
        ITSE_INTEGER_INPUT = 1,
        ITSE_STRING_INPUT = 3
    }
}
