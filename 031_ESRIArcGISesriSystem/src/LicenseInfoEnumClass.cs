/*
 * Wraps a COM enumerator whose Next calls each return an esriLicenseExtensionCode and whose Reset
 * goes to the same unmanaged instance.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("E495E958-5244-4F9B-BF02-42C276964953"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class LicenseInfoEnumClass : LicenseInfoEnum, ILicenseInfoEnum
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern esriLicenseExtensionCode Next();
    }
}
