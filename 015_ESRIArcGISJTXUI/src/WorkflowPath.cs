/*
 * Describes a directed link between two workflow steps by their step IDs plus an attached object,
 * and finds a matching link in a list by those IDs alone.
 */
using System;
using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Utility class to support workflow panel
    /// </summary>
    /// <remarks>we are using Public variable for performance. Do not change them to properties</remarks>
    internal class WorkflowPath
    {
        public int fromStepID;
        public int toStepID;
        public object userObject;

        /// <summary>
        /// Equal only when both step IDs match in the same direction; userObject is ignored, so a
        /// 3-to-5 path equals any other 3-to-5 path but not a 5-to-3 one.
        /// </summary>
        public override bool Equals(Object aPath)
        {
            bool find = false;
            if (aPath is WorkflowPath)
            {
                WorkflowPath showPath = (WorkflowPath)aPath;
                if (showPath != null)
                {
                    if (this.fromStepID == showPath.fromStepID &&
                        this.toStepID == showPath.toStepID)
                    {
                        find = true;
                    }
                }
            }
            return find;
        }

        public static WorkflowPath FindPath(List<WorkflowPath> inList, WorkflowPath pathToFind) 
        {
            WorkflowPath found = null;
            // A null or empty list gives null.
            if (inList == null || inList.Count == 0) 
            {
                return found;
            }

                        
            // The first match in list order wins; a null pathToFind matches nothing, giving null.
            foreach (WorkflowPath wfp in inList) 
            {
                if (wfp.Equals(pathToFind)) 
                {
                    found = wfp; 
                    return found;
                }
            }
            return found;
        }
    }
}
