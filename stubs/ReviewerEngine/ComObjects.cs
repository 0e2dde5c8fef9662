// Stand-in for the host's Data Reviewer COM classes, which are not here. Under Mono a module initializer registers,
// through the COM class factory stand-in, the managed objects that `new` of RevSessionManagerClass and
// ReviewerBatchJobHelperClass gives. No workspace here holds the reviewer's tables; a batch job file is read as XML,
// each <Check> element one of its checks, whose data is not known here.
namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute { }
}

namespace ESRI.ArcGIS.ReviewerEngine
{
    using System;
    using System.Collections.Generic;
    using System.Runtime.CompilerServices;
    using System.Xml.Linq;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    internal static class ComClasses
    {
        [ModuleInitializer]
        internal static void Register()
        {
            ComClassFactory.Register(typeof(RevSessionManagerClass), () => new RevSessionManagerObject());
            ComClassFactory.Register(typeof(ReviewerBatchJobHelperClass), () => new ReviewerBatchJobHelperObject());
        }
    }

    /// <summary>The reviewer session manager: no workspace holds the reviewer's tables, so none has sessions.</summary>
    public class RevSessionManagerObject : RevSessionManager
    {
        public IRevSessionNameEnum GetRevSessionNames(IWorkspace ipRevSessionWorkspace) { return null; }
        public bool WorkspaceContainsRevTables(IWorkspace ipRevSessionWorkspace, bool vblnCurrentVersionOnly) { return false; }
    }

    /// <summary>Opens a batch job file.</summary>
    public class ReviewerBatchJobHelperObject : ReviewerBatchJobHelper
    {
        public IRevBatchJob OpenBatchJob(string bstrBatchJobLocation, IPLTSProcessingErrorCollection ipProcessErrors)
        {
            var job = new RevBatchJobObject();
            foreach (XElement check in XDocument.Load(bstrBatchJobLocation).Descendants("Check"))
                job.Add("", new RevCheckObject());
            return job;
        }
    }

    /// <summary>A batch job: its checks in the file's order.</summary>
    public class RevBatchJobObject : IRevBatchJob
    {
        private readonly List<IRevCheck> m_checks = new List<IRevCheck>();
        public int Count => m_checks.Count;
        public IRevCheck get_RevCheck(int Index) { return m_checks[Index]; }
        public void Add(string sGroupName, IRevCheck iprevCheck) { m_checks.Add(iprevCheck); }
        public ISet GetCheckGroup(string sGroupName) { throw new NotSupportedException(); }
        public void Groups(out IEnumBSTR pipGroupNames) { throw new NotSupportedException(); }
        public IArray GetOrderedCheckGroup(string sGroupName) { throw new NotSupportedException(); }
    }

    /// <summary>A check of a batch job; the data it validates is not known here.</summary>
    public class RevCheckObject : IRevCheck, IRevResourceCollection
    {
        public IRevResourceCollection ResourceCollection => this;
        public IRevResource ResourceToValidate => null;
    }
}
