/*
 * Declares managed wrappers for COM classes covering number, date and direction formatting,
 * data-object access, a double array, license checks, a script engine, an environment registry and
 * two classifiers. Each class is marked ComImport with a Guid, so constructing it with new asks
 * COM to create the object registered under that class ID. Every member is extern with
 * InternalCall, so each call is forwarded to that COM object and no state is kept on the managed
 * side. MarshalAs attributes set how values cross the boundary: strings as BSTR, objects as
 * VARIANT or as interface pointers. A failing HRESULT from any call surfaces as a managed
 * exception.
 */
#pragma warning disable 1591

using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{


    #region CustomNumberFormatClass

    /// <summary>
    /// ClassInterfaceType.None exposes no class interface, so COM clients reach this object only
    /// through the interfaces it lists. FCanCreate marks the class as creatable.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("7E4F4722-8E54-11D2-AAD8-000000000000")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CustomNumberFormatClass : CustomNumberFormat, INumberFormat, ICustomNumberFormat, INumberFormatOperations, IClone, IPersist, IPersistStream
    {
        #region ICustomNumberFormat Implementations
        /// <summary>
        /// The formatting rules come from the COM object's current settings, which Assign or Load
        /// can replace. The BSTR result is converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string ValueToString([In] double Value);
        /// <summary>
        /// The string crosses as a BSTR, and the parsed value comes back as a double. If the object
        /// rejects the text, the failing HRESULT becomes an exception rather than a sentinel value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double StringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double Increment([In] double Value);
        /// <summary>
        /// The copy is typed only as IClone, so cast it to another interface the class lists, such
        /// as INumberFormat, before formatting with it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IClone Clone();
        /// <summary>
        /// Copies state from src into this object, which keeps its own identity. The interface
        /// pointer passes in only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// IsEqual and IsIdentical both take an IClone pointer. The bool result crosses COM as a
        /// VARIANT_BOOL by default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// This public method serves IPersist. The explicit one below serves calls made through
        /// IPersistStream, and both reach the same COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// Under the COM IPersistStream contract, a nonzero fClearDirty clears the object's dirty
        /// state after a successful save, and zero leaves it set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// Reports an upper bound on the bytes Save would write, as a 64-bit unsigned structure, so
        /// a caller can size a stream before saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region DataObjectHelperClass

    /// <summary>
    /// Wraps a COM helper for reading data objects. It also implements ISupportErrorInfo, so its
    /// failures can carry COM error details.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("E0CCBCB1-CD47-11D5-A9E6-00104BB6FC1C")]
    [ComImport]
    public class DataObjectHelperClass : DataObjectHelper, IDataObjectHelper, ISupportErrorInfo
    {
        #region IDataObjectHelper Implementations
        /// <summary>
        /// The VARIANT result is unboxed to a managed object whose runtime type depends on what the
        /// object holds for Format, so callers must check or cast it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetData([In] int Format);
        /// <summary>
        /// Like the other bool results here, this one crosses as a VARIANT_BOOL, where COM true is
        /// -1 and false is 0.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool GetFormat([In] int Format);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool CanGetFiles();
        /// <summary>
        /// Returns a VARIANT converted to object. Its shape is fixed by the COM side, not by this
        /// declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetFiles();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool CanGetNames();
        /// <summary>
        /// The enumerator comes back as an interface pointer wrapped in a runtime callable wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IEnumName GetNames();
        #endregion

        #region ISupportErrorInfo Implementations
        /// <summary>
        /// riid is passed by reference because the COM signature takes a pointer to a GUID. The
        /// answer comes back only as the call's HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void InterfaceSupportsErrorInfo([In] ref Guid riid);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region DateFormatClass

    /// <summary>
    /// Wraps a COM date formatter that also exposes INumberFormat. Dates are handled as doubles in
    /// ValueToString, StringToValue and the OADate methods.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("F35B48F5-0414-4157-953A-6727DC0987DD")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DateFormatClass : DateFormat, INumberFormat, IDateFormat, IClone, IPersist, IPersistStream
    {
        #region IDateFormat Implementations
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string ValueToString([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double StringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
        /// <summary>
        /// Seven date and time parts go in by value, and a single double comes back from the COM
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double ToOADate([In] int Year, [In] int Month, [In] int Day, [In] int Hour, [In] int Minute, [In] int Second, [In] int millisecond);
        /// <summary>
        /// Every out parameter, including DayOfWeek, is written by the COM side. Whatever the
        /// caller's variables held before the call is ignored.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void FromOADate([In] double oadate, out int Year, out int Month, out int Day, out int Hour, out int Minute, out int Second, out int millisecond, out int DayOfWeek);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region DefinedIntervalClass

    /// <summary>
    /// Wraps a COM classifier that declares members for IClassifyGEN, IClassify, IClassifyMinMax
    /// and the setter of IIntervalRange2.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("62144BE8-E05E-11D1-AAAE-00C04FA334B3")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DefinedIntervalClass : DefinedInterval, IClassifyGEN, IClassify, IClassifyMinMax, IClassifyMinMax2, IIntervalRange, IIntervalRange2
    {
        #region IClassifyGEN Implementations
        /// <summary>
        /// Both arrays cross as VARIANTs. numClasses is In and Out, so the requested count goes in
        /// and the object's value is copied back. For example, passing 5 and having the object set
        /// 4 leaves the caller's variable at 4.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Classify([In, MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In, MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies, [In, Out] ref int numClasses);
        /// <summary>
        /// Stores values and frequencies in the COM object without producing breaks. The
        /// parameterless Classify below reads whatever data the object already holds, such as data
        /// set here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetHistogramData([In, MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In, MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies);
        #endregion

        #region IClassify Implementations
        /// <summary>
        /// Takes no data, so its result depends on state set earlier on the object. numClasses is
        /// copied back just as in the three-argument overload.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Classify([In, Out] ref int numClasses);
        /// <summary>
        /// This getter is an explicit implementation, so it can only be read through a reference
        /// typed as IClassify. The breaks arrive as a VARIANT converted to object.
        /// </summary>
        extern object IClassify.ClassBreaks { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] get; }

        extern string IClassify.MethodName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// Returns a UID interface pointer, reachable only through IClassify.
        /// </summary>
        extern UID IClassify.ClassID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        #endregion

        #region IClassifyMinMax Implementations
        /// <summary>
        /// The min and max bounds are passed by value. numClasses round-trips as in Classify.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void ClassifyMinMax([In] double min, [In] double max, [In, Out] ref int numClasses);
        #endregion

        #region IIntervalRange2 Implementations
        /// <summary>
        /// Only a setter is declared, and it is explicit. Callers must cast to IIntervalRange2 to
        /// assign it and cannot read the value back through this class.
        /// </summary>
        extern double IIntervalRange2.IntervalRange { [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region DirectionFormatClass

    /// <summary>
    /// Wraps a COM direction formatter listing nine interfaces. Besides the plain ValueToString and
    /// StringToValue pair, it has a destination pair of conversions.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("36D7E361-B440-4FEB-B2AC-FEDE1A2FD7A7")]
    [ComImport]
    public class DirectionFormatClass : DirectionFormat, INumberFormat, INumberFormatOperations, IDirectionFormat, IDirectionFormatDestination, IAngularConverter2, IClone, IPersist, IPersistStream
    {
        #region IDirectionFormat Implementations
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string ValueToString([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double StringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
        /// <summary>
        /// Takes a double and returns a double computed by the COM object from its current
        /// settings.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double Increment([In] double Value);
        /// <summary>
        /// This and DestinationStringToValue form a second formatting pair separate from
        /// ValueToString and StringToValue. Both marshal text as BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string DestinationValueToString([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double DestinationStringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region DoubleArrayClass

    /// <summary>
    /// Wraps a COM array of doubles that can be edited, serialized to XML and persisted to a
    /// stream. Its contents live only in the COM object.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("60C06CA7-E09E-11D2-9F7B-00C04F8ECE27")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DoubleArrayClass : DoubleArray, IDoubleArray, IXMLSerialize, IPersist, IPersistStream
    {
        #region IDoubleArray Implementations
        /// <summary>
        /// The index is a 32-bit int interpreted by the COM object. An out-of-range value surfaces
        /// as an exception only if the object returns a failing HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void RemoveAll();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Add([In] double Element);
        /// <summary>
        /// Insert takes the position first and the value second, the reverse of the single-argument
        /// Add.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Insert([In] int Index, [In] double Element);
        #endregion

        #region IXMLSerialize Implementations
        /// <summary>
        /// Serialize and Deserialize both take an IXMLSerializeData interface pointer that the COM
        /// object writes to or reads from.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        #endregion

        #region IPersist Implementations
        /// <summary>
        /// As in the other persistable classes, the public GetClassID serves IPersist and the
        /// explicit one serves IPersistStream.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        #endregion

        #region IPersistStream Implementations
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// A nonzero fClearDirty asks the object to clear its dirty state once the save succeeds.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region ESRILicenseInfoClass

    /// <summary>
    /// Wraps a COM object that answers license queries per product code.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("2CCA83E3-EFE4-4CBA-9852-6C0C7521AD8E")]
    [ComImport]
    public class ESRILicenseInfoClass : ESRILicenseInfo, IESRILicenseInfo
    {
        #region IESRILicenseInfo Implementations
        /// <summary>
        /// The esriProductCode enum crosses as its underlying integer. The bool answer comes back
        /// as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsLicensed([In] esriProductCode ProductCode);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region ESRIScriptEngineClass

    /// <summary>
    /// ComConversionLoss marks that some type information could not be fully represented when this
    /// class's COM signatures were brought into managed code.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("8C82D73F-A962-43F7-A377-26557C3143DF")]
    [ComConversionLoss]
    [ComImport]
    public class ESRIScriptEngineClass : ESRIScriptEngine, IESRIScriptEngine
    {
        #region IESRIScriptEngine Implementations
        /// <summary>
        /// The script text is sent as a BSTR to be held by the COM engine for later Run calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AddCode([In, MarshalAs(UnmanagedType.BStr)] string scriptCode);
        /// <summary>
        /// procedureName selects what to run. The parameters are passed as a reference to an array
        /// of raw pointers, and the VARIANT result comes back as a managed object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object Run([In, MarshalAs(UnmanagedType.BStr)] string procedureName, [In] ref System.IntPtr[] pParameters);
        /// <summary>
        /// All four values are passed by reference, two ints and two BSTR strings, matching the COM
        /// signature's pointer arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Error([In] ref int pLineNumber, [In] ref int pCharacterPosition, [In, MarshalAs(UnmanagedType.BStr)] ref string pErrorSourceCode, [In, MarshalAs(UnmanagedType.BStr)] ref string pErrorDescription);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region EnvironmentManagerClass

    /// <summary>
    /// Wraps a COM registry that maps UID keys to objects held by the COM side.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("8A626D49-5F5E-47D9-9463-0B802E9C4167")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class EnvironmentManagerClass : EnvironmentManager, IEnvironmentManager
    {
        #region IEnvironmentManager Implementations
        /// <summary>
        /// The result is returned as a plain IUnknown-backed object, so the caller must cast it to
        /// the interface it expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object GetEnvironment([In, MarshalAs(UnmanagedType.Interface)] UID pGuid);
        /// <summary>
        /// Registers pUnk under the key pGuid. Both are passed in as interface pointers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AddEnvironment([In, MarshalAs(UnmanagedType.Interface)] UID pGuid, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnk);
        #endregion
    }

    #endregion
}

namespace ESRI.ArcGIS.esriSystem
{


    #region EqualIntervalClass

    /// <summary>
    /// Wraps a second COM classifier with the same IClassifyGEN, IClassify and IClassifyMinMax
    /// members as DefinedIntervalClass but without IIntervalRange2.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("62144BE1-E05E-11D1-AAAE-00C04FA334B3")]
    [ComImport]
    public class EqualIntervalClass : EqualInterval, IClassifyGEN, IClassify, IClassifyMinMax, IClassifyMinMax2
    {
        #region IClassifyGEN Implementations
        /// <summary>
        /// numClasses is In and Out, so read it again after the call for the count the object
        /// settled on.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Classify([In, MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In, MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies, [In, Out] ref int numClasses);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetHistogramData([In, MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In, MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies);
        #endregion

        #region IClassify Implementations
        /// <summary>
        /// Classifies data already held by the object, such as data set through SetHistogramData.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Classify([In, Out] ref int numClasses);

        /// <summary>
        /// ClassBreaks, MethodName and ClassID are explicit IClassify getters, readable only
        /// through an IClassify reference.
        /// </summary>
        extern object IClassify.ClassBreaks { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] get; }

        extern string IClassify.MethodName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        extern UID IClassify.ClassID { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        #endregion

        #region IClassifyMinMax Implementations
        /// <summary>
        /// The min and max bounds go in by value, and numClasses is copied back after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void ClassifyMinMax([In] double min, [In] double max, [In, Out] ref int numClasses);
        #endregion
    }

    #endregion
}

#pragma warning restore 1591
