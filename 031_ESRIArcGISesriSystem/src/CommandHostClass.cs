/*
 * Wraps a creatable COM object that acts as a command and also holds another command instance
 * given to it through SetCommand. The runtime forwards every property and method to that COM
 * object. The values reported by Enabled, Caption, Bitmap and the rest therefore come from native
 * code rather than managed fields, and the strings arrive as BSTRs.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("A318A696-3ED1-4775-A922-147E8C36D79D"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class CommandHostClass : CommandHost, ICommandHost, ICommand
    {
        /// <summary>
        /// The instance goes across by reference as a VARIANT, so any COM-visible object can be
        /// handed over. Because the parameter is marked In, changes the COM side makes to it are
        /// not copied back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetCommand([In, MarshalAs(UnmanagedType.Struct)] ref object commandInstance);
        /// <summary>
        /// Hook is marshalled as IDispatch, so whatever is passed must support late-bound calls.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void OnCreate([In, MarshalAs(UnmanagedType.IDispatch)] object Hook);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void OnClick();
        public extern virtual bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public extern virtual bool Checked { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public extern virtual string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        public extern virtual string Caption { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        public extern virtual string Tooltip { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        public extern virtual string Message { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        public extern virtual string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
        public extern virtual int HelpContextID { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public extern virtual int Bitmap { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        public extern virtual string Category { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
