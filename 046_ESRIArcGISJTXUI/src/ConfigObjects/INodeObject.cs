/*
 * Declares capability interfaces that a configuration node can implement to expose its database
 * connection, job type, step type or workflow; commands such as UserPropertiesCommand test for
 * them with type checks.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal interface IDatabaseObject
    {
        IJTXConfigManagerDatabase Database { get; }
        void Connect();
        void Disconnect();
        bool IsConnected { get; }
    }

    internal interface IJobTypeObject
    {
        ESRI.ArcGIS.JTX.IJTXJobType JobType { get; }
    }

    internal interface IStepTypeObject
    {
        JTX.IJTXStepType StepType { get; }
    }
    internal interface IWorkflowObject
    {
        JTX.IJTXWorkflow Workflow { get; }
    }

}
