/*
 * Declares a COM string tokenizer. Initialize is the only member that takes the text and the
 * separator, and the other four methods take no text of their own. Tokens come back as BSTRs
 * converted to managed strings.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [Guid("05BEBF04-93DB-4B17-97BD-B158792C6625")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPParseString {
        
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Initialize([In(), MarshalAs(UnmanagedType.BStr)] string String, [In(), MarshalAs(UnmanagedType.BStr)] string separator);

        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string NextToken();

        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string NextSimpleToken();

        /// <summary>
        /// IsNextTokenQuoted returns a bool and takes no arguments, so it can be asked before
        /// calling NextToken or NextSimpleToken.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsNextTokenQuoted();

        /// <summary>
        /// CheckToken takes one string, returns a string, and also writes two bools through out
        /// parameters, so the caller must supply variables for both. A failing HRESULT throws
        /// before the caller can read either value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string CheckToken([In(), MarshalAs(UnmanagedType.BStr)] string inChar, out bool pInQuote, out bool pTokenDone);
    }
}
