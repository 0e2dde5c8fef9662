/*
 * Describes a workflow step with its ID, type, outgoing paths and attached object, and finds a
 * step in a list by its ID alone.
 */
using System;
using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Utility class to support workflow panel
    /// </summary>
    /// <remarks>we are using Public variable for performance. Do not change them to properties</remarks>
    internal class WorkflowStep
    {
        public int iStepID;
        public int iStepTypeID;
        public List<WorkflowPath> nextSteps;
        public object userObject;

        /// <summary>
        /// Equality uses iStepID only; type, nextSteps and userObject are ignored, so two steps
        /// with ID 7 are equal even if their outgoing paths differ.
        /// </summary>
        public override bool Equals(Object aStep)
        {
            bool find = false;
            if (aStep is WorkflowStep)
            {
                WorkflowStep showStep = (WorkflowStep)aStep;
                if (showStep != null)
                {
                    if (this.iStepID == showStep.iStepID)
                    {
                        find = true;
                    }
                }
            }
            return find;
        }

        public static WorkflowStep FindStep(List<WorkflowStep> inList, WorkflowStep stepToFind) 
        {
            WorkflowStep found = null;
            // A null or empty list gives null.
            if (inList == null || inList.Count == 0) 
            {
                return found;
            }            
            // Returns the first step in list order whose ID matches, or null if none does or
            // stepToFind is null.
            foreach (WorkflowStep ws in inList) 
            {
                if (ws.Equals(stepToFind)) 
                {
                    found = ws; 
                    return found; 
                }
            }
            return found;
        }
    }
}
