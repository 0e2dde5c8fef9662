// Stand-in for the host's esriSystem library: the interfaces that 031 and its callers name and no file of 031 declares.
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.InteropServices;

    [ComImport, Guid("0000010C-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPersist
    {
        void GetClassID(out Guid pClassID);
    }

    [ComImport, Guid("4C2B3A51-6F0E-4E7B-9D1A-3E8C5B20A101"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IPropertySet
    {
        object GetProperty(string Name);
        void GetProperties(object names, out object values);
        void GetAllProperties(out object names, out object values);
        void SetProperty(string Name, object Value);
        void SetProperties(object names, object values);
        bool IsEqual(IPropertySet PropertySet);
        void RemoveProperty(string Name);
        int Count { get; }
    }

    [ComImport, Guid("4C2B3A51-6F0E-4E7B-9D1A-3E8C5B20A102"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface ISet
    {
        int Count { get; }
        void Add([MarshalAs(UnmanagedType.IUnknown)] object unk);
        void Remove([MarshalAs(UnmanagedType.IUnknown)] object unk);
        void RemoveAll();
        bool Find([MarshalAs(UnmanagedType.IUnknown)] object unk);
        [return: MarshalAs(UnmanagedType.IUnknown)] object Next();
        void Reset();
    }

    public interface IStringArray
    {
        int Count { get; }
        string get_Element(int Index);
        void Add(string Element);
        void Insert(int Index, string Element);
        void Remove(int Index);
        void RemoveAll();
    }

    public interface ILatLonFormat2
    {
        void GetDMS(double Value, out int degrees, out int Minutes, out double Seconds);
        bool ShowDirections { get; set; }
        bool ShowZeroMinutes { get; set; }
        bool ShowZeroSeconds { get; set; }
    }

    public interface IStepProgressor
    {
        string Message { get; set; }
        void Show();
        void Step();
        void Hide();
        int MinRange { get; set; }
        int MaxRange { get; set; }
        int StepValue { get; set; }
        int Position { get; set; }
    }

    public interface IRequestHandler2
    {
        byte[] HandleBinaryRequest(ref byte[] request);
        string HandleStringRequest(string Capabilities, string request);
    }

    /// <summary>
    /// These interfaces have no members here, while the host's declare them (ITrackCancel, for one,
    /// has Cancel and Continue), so code can only pass such objects on or cast them.
    /// </summary>
    public interface ITrackCancel { }
    public interface IRequestHandler { }
    public interface IRESTRequestHandler { }
    public interface IWebRequestHandler { }
    public interface IStatusBar { [System.Runtime.CompilerServices.IndexerName("Message")] string this[int pane] { get; set; } }
    public interface IXMLSerializeData { }
    public interface IJSONObject { }
    public interface IXMLNamespaces { }
    public interface IXMLAttributes { }
    public interface IXMLVersionSupport { }
    public interface IXMLPersistedObject { }
    public interface ILocaleInfo { }
    public interface IJobMessage { }
    public interface IJobInfo { }
    public interface IJobRegistry { }
    public interface IDocumentVersion { }
    public interface IVariantStreamIO { }
    public interface ISystemMouseCursor { }
    public interface IObjectCopy { }
    public interface ILog { }
    public interface IFileName { }
    public interface IShortcutName { }
    public interface IESRIScriptEngine { }
    public interface IClassifyMinMax { }
    public interface IStatisticsResults { }
    public interface IIntervalRange { }
    public interface IDeviationInterval { }
    public interface IAngularConverter2 { }
    public interface INumericFormat { }
    public interface INumericFormat2 { }
    public interface IAngleFormat { }
    public interface ICustomNumberFormat { }
    public interface IDirectionFormat { }
    public interface IDirectionFormatDestination { }
    public interface IFractionFormat { }
    public interface IPercentageFormat { }
    public interface IRateFormat { }
    public interface IScientificNumberFormat { }
    public interface IComPropertySheetEvents_Event { }
}
