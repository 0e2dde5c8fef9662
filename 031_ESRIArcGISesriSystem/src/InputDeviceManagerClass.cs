/*
 * Declares the creatable COM class that manages input devices. Its extern methods are bound to the
 * native object with this GUID, so calling code creates it with new and every call goes straight
 * across COM.
 */
namespace ESRI.ArcGIS.esriSystem
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("71D66954-D2BF-4FDD-86C6-68B062402780")]
	[ComImport]
	public class InputDeviceManagerClass : InputDeviceManager, IInputDeviceManager
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void StartupDevices([In][MarshalAs(UnmanagedType.Struct)] ref object initializationData);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ShutdownDevices();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddDevice([In][MarshalAs(UnmanagedType.Interface)] UID pDeviceCLSID, [In][MarshalAs(UnmanagedType.Struct)] ref object initializationData);

		/// <summary>
		/// SpecialName makes this the getter of an indexed property, returning the class ID of the
		/// device at Index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual UID get_DeviceCLSID([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual IExtension FindDevice([In][MarshalAs(UnmanagedType.Struct)] object nameOrID);
	}
}
