/*
 * Wraps a COM geoprocessing parameter object so managed code can use it. Every member is an extern
 * InternalCall declaration with no managed body, so the runtime forwards each call through the
 * matching COM interface to the native object created from the class GUID. Values are read through
 * the IGPParameter2 and IGPParameter3 getters and written through the IGPParameterEdit2 and
 * IGPParameterEdit3 setters. Copying, stream persistence and XML serialization go through the
 * public methods. Strings cross as BSTRs and object arguments as COM interface pointers, as the
 * MarshalAs attributes state.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// ComImport with this Guid makes the new operator activate the COM class registered under that
	/// CLSID rather than run managed construction code. ClassInterfaceType.None means no class
	/// interface is generated, so COM callers reach the object only through the interfaces listed
	/// in the declaration.
	/// </summary>
	[ComImport]
	[Guid("9ABF7449-72EF-4F12-A547-5EDA6161B52D")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class MdParameterClass : MdParameter, ESRI.ArcGIS.esriSystem.IClone, IGPParameter, IGPParameterEdit, IMdParameter, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize, IGPParameter2, IGPParameterEdit2, IGPParameter3, IGPParameterEdit3
	{
		/// <summary>
		/// The copy comes back typed as IClone, so callers must cast it to the parameter interface
		/// they need before reading or writing it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

		/// <summary>
		/// Copies state from src into this object, in native code; src is passed in as an interface
		/// pointer, not as a managed copy.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

		/// <summary>
		/// IsEqual and IsIdentical both compare against another IClone pointer, and their results
		/// come only from the native implementation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		/// <summary>
		/// This public method serves interface slots that have no explicit implementation here.
		/// Calls made through IGPParameterEdit2 or IGPParameterEdit3 go to the explicit
		/// AddDependency members further down instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddDependency([In][MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// This interface exposes only a setter, so code holding just IMdParameter cannot read the
		/// value back; reading goes through the IGPParameter2 or IGPParameter3 Value getters.
		/// </summary>
		extern ESRI.ArcGIS.Geodatabase.IGPValue IMdParameter.Value
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		/// <summary>
		/// The definition argument is another parameter object passed as an interface pointer; what
		/// is taken from it is decided in native code.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Init([In][MarshalAs(UnmanagedType.Interface)] IGPParameter definition);

		/// <summary>
		/// Returns the outcome as an IGPMessage interface pointer rather than throwing, so callers
		/// have to inspect the returned message.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage Validate();

		/// <summary>
		/// Reports the CLSID through an out parameter, following the IPersist pattern that stream
		/// persistence relies on to recreate the object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL carried as int. Under the IPersistStream convention a nonzero
		/// value clears the dirty state after the write, and zero leaves it set.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// The size comes back as a 64-bit unsigned _ULARGE_INTEGER struct, so callers can size a
		/// stream before calling Save.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

		/// <summary>
		/// Serialize and Deserialize move the object's state through an IXMLSerializeData
		/// container, separate from the binary stream path used by Load and Save.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		/// <summary>
		/// This and the following IGPParameter2 members are explicit implementations, so they are
		/// reachable only after casting the object to IGPParameter2.
		/// </summary>
		extern string IGPParameter2.Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern string IGPParameter2.DisplayName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern esriGPParameterDirection IGPParameter2.Direction
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameter2.DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern esriGPParameterType IGPParameter2.ParameterType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// Returns the dependency names as an IEnumBSTR enumerator; names added with AddDependency
		/// are stored in native code.
		/// </summary>
		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameter2.ParameterDependencies
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameter2.Domain
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern bool IGPParameter2.Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameter2.Value
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// ControlCLSID is returned as a UID object rather than a Guid, so it is marshaled as an
		/// interface pointer.
		/// </summary>
		extern ESRI.ArcGIS.esriSystem.UID IGPParameter2.ControlCLSID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern string IGPParameter2.DefaultEnvironmentName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// DisplayOrder is a plain int and needs no marshaling attribute, unlike the string and
		/// interface members around it.
		/// </summary>
		extern int IGPParameter2.DisplayOrder
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// Altered and HasBeenValidated are read here and written through the IGPParameterEdit2 and
		/// IGPParameterEdit3 setters of the same names.
		/// </summary>
		extern bool IGPParameter2.Altered
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern bool IGPParameter2.HasBeenValidated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern string IGPParameter2.Category
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameter2.ChoiceList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// The IGPParameterEdit2 block repeats the IGPParameter2 members as setters only, so code
		/// holding just this interface can write values but not read them.
		/// </summary>
		extern string IGPParameterEdit2.Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern string IGPParameterEdit2.DisplayName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern esriGPParameterDirection IGPParameterEdit2.Direction
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameterEdit2.DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern esriGPParameterType IGPParameterEdit2.ParameterType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Replaces the dependency set with a whole IEnumBSTR, whereas AddDependency appends one
		/// name at a time.
		/// </summary>
		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameterEdit2.ParameterDependencies
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameterEdit2.Domain
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern bool IGPParameterEdit2.Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// The value is handed over as an interface pointer, so the native object receives a
		/// reference to the caller's IGPValue, not a managed copy.
		/// </summary>
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameterEdit2.Value
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern ESRI.ArcGIS.esriSystem.UID IGPParameterEdit2.ControlCLSID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern string IGPParameterEdit2.DefaultEnvironmentName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern int IGPParameterEdit2.DisplayOrder
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool IGPParameterEdit2.Altered
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool IGPParameterEdit2.HasBeenValidated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Explicit member, so this declaration and not the public AddDependency handles calls made
		/// through IGPParameterEdit2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPParameterEdit2.AddDependency([In][MarshalAs(UnmanagedType.BStr)] string Name);

		extern string IGPParameterEdit2.Category
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameterEdit2.ChoiceList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		/// <summary>
		/// IGPParameter3 repeats the IGPParameter2 getters under a separate interface and adds
		/// Managed at the end, so code using version 3 reaches the same property names through a
		/// different cast.
		/// </summary>
		extern string IGPParameter3.Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern string IGPParameter3.DisplayName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern esriGPParameterDirection IGPParameter3.Direction
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameter3.DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern esriGPParameterType IGPParameter3.ParameterType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameter3.ParameterDependencies
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameter3.Domain
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern bool IGPParameter3.Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameter3.Value
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern ESRI.ArcGIS.esriSystem.UID IGPParameter3.ControlCLSID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		extern string IGPParameter3.DefaultEnvironmentName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern int IGPParameter3.DisplayOrder
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern bool IGPParameter3.Altered
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern bool IGPParameter3.HasBeenValidated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		extern string IGPParameter3.Category
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameter3.ChoiceList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Managed is the one getter here with no counterpart in IGPParameter2, so reading it
		/// requires a cast to IGPParameter3.
		/// </summary>
		extern bool IGPParameter3.Managed
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// The IGPParameterEdit3 setters mirror IGPParameterEdit2 and add a Managed setter,
		/// matching the getters of IGPParameter3.
		/// </summary>
		extern string IGPParameterEdit3.Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern string IGPParameterEdit3.DisplayName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern esriGPParameterDirection IGPParameterEdit3.Direction
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameterEdit3.DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern esriGPParameterType IGPParameterEdit3.ParameterType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameterEdit3.ParameterDependencies
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameterEdit3.Domain
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern bool IGPParameterEdit3.Enabled
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameterEdit3.Value
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern ESRI.ArcGIS.esriSystem.UID IGPParameterEdit3.ControlCLSID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		extern string IGPParameterEdit3.DefaultEnvironmentName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern int IGPParameterEdit3.DisplayOrder
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool IGPParameterEdit3.Altered
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool IGPParameterEdit3.HasBeenValidated
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Explicit member that handles AddDependency calls made through IGPParameterEdit3.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPParameterEdit3.AddDependency([In][MarshalAs(UnmanagedType.BStr)] string Name);

		extern string IGPParameterEdit3.Category
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameterEdit3.ChoiceList
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Interface)]
			set;
		}

		/// <summary>
		/// Setter matching the IGPParameter3.Managed getter; it is declared only on the version 3
		/// edit interface.
		/// </summary>
		extern bool IGPParameterEdit3.Managed
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}
	}
}
