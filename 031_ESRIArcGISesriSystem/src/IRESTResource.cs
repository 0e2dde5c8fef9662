namespace ESRI.ArcGIS.esriSystem
{
  using System;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Use RESTResource to build a REST resource tree inside an instance of RESTWebService.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  [Guid("B5561EA3-2950-4E21-9E4F-B1003B2A1BAF")]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
  public interface IRESTResource
  {

    /// <summary>
    /// Generates a JSON object from an instance of RESTResource.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    IJSONObject ToJSONObject();

    /// <summary>
    /// Adds a child REST resource to an instance of RESTResource.
    /// </summary>
    void AddResource([In, MarshalAs(UnmanagedType.Interface)] IRESTResource r);

    /// <summary>
    /// Adds a child REST operation to an instance of RESTResource.
    /// </summary>
    void AddOperation([In, MarshalAs(UnmanagedType.Interface)] IRESTOperation o);

    /// <summary>
    /// FindChildResource(Name) returns the child IRESTResource with the given name, or null.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    IRESTResource FindChildResource([In, MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// FindChildOperation(Name) returns the child IRESTOperation with the given name, or null.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
    IRESTOperation FindChildOperation([In, MarshalAs(UnmanagedType.BStr)] string Name);

     /// <summary>
    /// Returns an implementation of the IEnumRESTResource COM interface containing
    /// all child resources of this resource, or null if there are no such resources.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)] 
    IEnumRESTResource GetResources();

    /// <summary>
    /// Returns an implementation of the IEnumRESTOperation COM interface containing
    /// all child operations of this resource, or null if there are no such operations.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    IEnumRESTOperation GetOperations();
    
  }
}
