/*
 * Describes a seven-item ArcMap toolbar whose buttons are command classes named by CLSID. ArcMap
 * reads ItemCount for the size, then calls GetItemInfo once for each position from 0 to 6 to fill
 * in each item definition.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.CATIDs;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXExt
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("CDB6F24B-60A5-4168-A0EB-2E7D99508241")]
    public class JTXConfigToolbar : IToolBarDef
    {
        #region COM Registration Function(s)
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(String regKey)
        {
            // Registers the class in the ArcMap command bar category so that it is offered as a
            // toolbar.
            MxCommandBars.Register(regKey);
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(String regKey)
        {
            MxCommandBars.Unregister(regKey);
        }

        #endregion

        #region IToolBarDef Members
        /// <summary>
        /// Positions outside 0 to 6 fall through the switch and leave itemDef untouched, so
        /// ItemCount has to match the cases.
        /// </summary>
        public void GetItemInfo(int pos, IItemDef itemDef)
        {
            switch (pos)
            {
                case 0:
                    // Each ID is a CLSID in braces and must equal the Guid attribute of a command
                    // registered with ArcMap.
                    itemDef.ID = "{82F0988D-39EB-488d-8963-D52C061FC97D}";  // AddDataConfig
                    itemDef.Group = false;
                    break;
                case 1:
                    itemDef.ID = "{758D53BE-B1F8-43e0-9C9B-9B34A562D858}";  // LoadJobTypeMxd
                    // Setting Group to true starts a new group, so ArcMap draws a separator before
                    // this item; positions 1, 4 and 6 do this.
                    itemDef.Group = true;
                    break;
                case 2:
                    itemDef.ID = "{7F0C2A87-5207-406a-B53F-17F68FF48CA7}";
                    itemDef.Group = false;
                    break;
                case 3:
                    itemDef.ID = "{A744521A-42DC-4792-AA7B-8C45372798C4}";  // LinkMapsCmd
                    itemDef.Group = false;
                    break;
                case 4:
                    itemDef.ID = "{E21CBFE5-AF12-4fd0-B74D-D149E87102BE}";
                    itemDef.Group = true;
                    break;
                case 5:
                    itemDef.ID = "{EC2C6048-9E52-410e-B31D-F4345F547A3A}";
                    itemDef.Group = false;
                    break;
                case 6:
                    itemDef.ID = "{216F05C6-26C5-4071-97E9-F6BB0AE496D8}";
                    itemDef.Group = true;
                    break;
            }
        }
        #endregion

        #region IBaseToolbar Members
        public string Caption
        {
            get { return Properties.Resources.JTXAdmin; }
        }

        public string Name
        {
            // Built from the namespace and class name, which gives
            // ESRI.ArcGIS.JTXExt.JTXConfigToolbar.
            get { return this.GetType().Namespace + "." + this.GetType().Name; }
        }

        public int ItemCount
        {
            // Must stay equal to the number of switch cases in GetItemInfo.
            get { return 7; }
        }
        #endregion
    }
}
