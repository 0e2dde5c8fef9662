/*
 * Declares a managed wrapper for a COM string tokenizer and formatter used by geoprocessing.
 * Initialize supplies the input string and separator. NextToken, NextSimpleToken, NextDouble,
 * NextLong and NextBoolean take no arguments, so they read state kept inside the native object,
 * and their results depend on earlier calls on the same instance. The class implements both
 * IGPParseString and IGPParseString2, and the explicit IGPParseString2 members give that interface
 * its own entry points.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("9D1636D7-383A-45C1-B2E8-29AC59127827")]
    public class GPParseStringClass : GPParseString, IGPParseString, IGPParseString2
    {
        /// <summary>
        /// Takes one BSTR and returns a string, and also reports two flags through out bools that
        /// the native call writes.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string CheckToken([In, MarshalAs(UnmanagedType.BStr)] string inChar, out bool pInQuote, out bool pTokenDone);
        /// <summary>
        /// Explicit interface implementation, reached only through an IGPParseString2 reference; a
        /// call on the class reference goes to the public virtual member above.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern string IGPParseString2.CheckToken([In, MarshalAs(UnmanagedType.BStr)] string inChar, out bool pInQuote, out bool pTokenDone);
        /// <summary>
        /// DoubleToString and StringToDouble convert numbers to and from text in the native object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string DoubleToString([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, MarshalAs(UnmanagedType.BStr)] string String, [In, MarshalAs(UnmanagedType.BStr)] string separator);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IGPParseString2.Initialize([In, MarshalAs(UnmanagedType.BStr)] string String, [In, MarshalAs(UnmanagedType.BStr)] string separator);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsNextTokenQuoted();
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IGPParseString2.IsNextTokenQuoted();
        /// <summary>
        /// NextBoolean, NextDouble and NextLong have no explicit IGPParseString2 version here, so
        /// the public member serves any listed interface that declares them; NextLong returns a
        /// 32-bit int, matching COM's 32-bit long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool NextBoolean();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double NextDouble();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int NextLong();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string NextSimpleToken();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern string IGPParseString2.NextSimpleToken();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string NextToken();
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern string IGPParseString2.NextToken();
        /// <summary>
        /// NeedsQuote and QuoteString each take the text as a BSTR, and together they let a caller
        /// check whether the text needs quoting and then produce the quoted form.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool NeedsQuote([In, MarshalAs(UnmanagedType.BStr)] string text);
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string QuoteString([In, MarshalAs(UnmanagedType.BStr)] string text);
        /// <summary>
        /// Takes no arguments, so what it returns depends on the parse state built up by earlier
        /// Initialize and Next calls.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern string RemainingText();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double StringToDouble([In, MarshalAs(UnmanagedType.BStr)] string text);
    }
}
