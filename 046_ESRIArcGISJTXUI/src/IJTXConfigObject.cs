/*
 * Describes a node in the configuration tree: its panel control, context menu, children, display
 * text and icon, plus capability flags that pair with actions such as rename, delete, copy and
 * paste, and edit. Commands check these flags before acting. Attach links the node to the
 * application and to its parent node.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigObject.
    /// </summary>
    internal interface IJTXConfigObject: IDisposable
    {
        Control Control { get; }
        void Attach(IJTXConfigManagerApplication configApp, IJTXConfigObject parent);

        IJTXToolbarGroup ContextMenu { get;}
        bool HasChildren { get; }
        List<IJTXConfigObject> Children { get; }
        Image Icon { get; }
        string Text { get; }
        void Invoke();
        /// <summary>
        /// EditCommand calls this overload with the full selection, the caller included, when the
        /// first object allows multi-edit.
        /// </summary>
        void Invoke(List<IJTXConfigObject> selObjs);

        bool CanRename { get;}
        void Rename(string newName);
        
        bool CanDelete { get;}
        bool CanEdit { get; }
        void Delete();

        bool CanCopy { get;}
        bool CanPaste(List<IJTXConfigObject> objects);
        void Paste(List<IJTXConfigObject> objects);

        bool CanMultiEdit { get;}

        List<IJTXConfigAttribute> Attributes { get; }
        List<string> ChildAttributeNames { get; }

        void Refresh();
        void AfterChildDelete();
        string FullName { get; }
        string ObjectType { get; }
        object ConfigObject { get; }
        
    }
}
