/*
 * Helpers that connect the program to Windows and the geodatabase: they show the Open With dialog,
 * turn property sets into string maps, get file-type icons, convert typed text, and write registry
 * keys. ConvertTextToValue depends on TypeFromFieldType to choose the target type. No state is
 * shared between the methods.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using Microsoft.Win32;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    public static class SystemUtilities
    {
        /// <summary>Lets the user pick the program that opens the file.</summary>
        public static void OpenFileUsingOpenWithDialog(string file)
        {
            // The shell's OpenAs_RunDLL entry shows the dialog; Process.Start returns without
            // waiting for the user's choice.
            Process.Start("rundll32.exe", "shell32.dll,OpenAs_RunDLL " + file);
        }

        public static Dictionary<string, string> PropertySetToDictionary(IPropertySet propSet)
        {
            object names, values;
            // GetAllProperties hands back two parallel arrays of names and values as plain
            // objects.
            propSet.GetAllProperties(out names, out values);
            Dictionary<string, string> dict = new Dictionary<string, string>();
            object[] n = (object[])names, v = (object[])values;
            for (int i = 0; i < n.Length; i++)
                dict[n[i].ToString()] = Convert.ToString(v[i]);
            return dict;
        }

        /// <summary>The icon the system shows for the file; a bare extension (".htm") gives that file type's icon.</summary>
        public static Bitmap LoadFileIcon(string strFilePath)
        {
            if (File.Exists(strFilePath))
                return Icon.ExtractAssociatedIcon(strFilePath).ToBitmap();
            // For a missing path, such as ".htm", an empty file like temp\icon.htm is made so the
            // system can resolve the icon registered for that extension.
            string temp = Path.Combine(Path.GetTempPath(), "icon" + Path.GetExtension(strFilePath));
            File.WriteAllText(temp, "");
            // The finally block deletes the temporary file even when extracting the icon throws.
            try { return Icon.ExtractAssociatedIcon(temp).ToBitmap(); }
            finally { File.Delete(temp); }
        }

        /// <summary>Converts the text to a value of the field's type; false when it does not convert.</summary>
        public static bool ConvertTextToValue(string strText, esriFieldType fieldType, ref object retVal)
        {
            try
            {
                Type type = TypeFromFieldType(fieldType);
                // GUID fields get braced, upper-case text rather than a Guid object.
                if (type == typeof(Guid))
                    retVal = new Guid(strText).ToString("B").ToUpperInvariant();
                else
                    retVal = Convert.ChangeType(strText, type, CultureInfo.CurrentCulture);
                return true;
            }
            catch (Exception)
            {
                // Any conversion error lands here, and retVal keeps its earlier value.
                return false;
            }
        }

        public static Type TypeFromFieldType(esriFieldType eFieldType)
        {
            switch (eFieldType)
            {
                // Object IDs convert as plain integers.
                case esriFieldType.esriFieldTypeOID:
                case esriFieldType.esriFieldTypeInteger: return typeof(int);
                case esriFieldType.esriFieldTypeSmallInteger: return typeof(short);
                case esriFieldType.esriFieldTypeSingle: return typeof(float);
                case esriFieldType.esriFieldTypeDouble: return typeof(double);
                case esriFieldType.esriFieldTypeDate: return typeof(DateTime);
                case esriFieldType.esriFieldTypeGUID:
                case esriFieldType.esriFieldTypeGlobalID: return typeof(Guid);
                case esriFieldType.esriFieldTypeString: return typeof(string);
                // Other field types, such as blobs or geometry, fall back to object.
                default: return typeof(object);
            }
        }

        /// <summary>Registers the component category under HKEY_CLASSES_ROOT\Component Categories.</summary>
        public static void CreateComponentCategory(string strName, UID uid)
        {
            using (RegistryKey key = Registry.ClassesRoot.CreateSubKey(@"Component Categories\" + uid.Value))
                key.SetValue("409", strName);
        }

        /// <summary>A path in the temporary folder with the file's name and the new extension.</summary>
        public static string GetTemporaryFileLocation(string strFile, string strNewExtension)
        {
            // For example, "C:\data\map.mxd" with ".xml" becomes "map.xml" in the temporary
            // folder.
            return Path.Combine(Path.GetTempPath(), Path.ChangeExtension(Path.GetFileName(strFile), strNewExtension));
        }

        /// <summary>Sets the user's environment variable for this process and for later ones.</summary>
        public static void ChangeEnvironmentVariable(string envvar, object value)
        {
            // This process sees the new value at once.
            Environment.SetEnvironmentVariable(envvar, Convert.ToString(value));
            // Only processes started later read the value stored under
            // HKEY_CURRENT_USER\Environment.
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey("Environment"))
                key.SetValue(envvar, value);
        }
    }
}
