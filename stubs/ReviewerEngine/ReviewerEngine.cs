// Stand-in for the host's ReviewerEngine library: the names that 019 and its callers use and no file of 019 declares.
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System.Runtime.InteropServices;

    [ComImport, Guid("00CA5716-7A1C-4604-BB36-8A5142963E19"), CoClass(typeof(RevAdminTableManagerClass))] public interface RevAdminTableManager : IRevAdminTableManager { }
    [ComImport, Guid("DABC51C9-62BC-4109-AC6C-C9B1847FA907"), CoClass(typeof(RevBaseDatasetResourceClass))] public interface RevBaseDatasetResource : esriSystem.IPersist { }
    [ComImport, Guid("17BCC663-8EC0-44F9-9009-AD6ADDBE8F8C"), CoClass(typeof(RevBatchJobClass))] public interface RevBatchJob : IRevBatchJob { }
    [ComImport, Guid("ACE4BDD4-6C7D-4299-A3BB-82EB5C99BB63"), CoClass(typeof(RevBatchJobInfoClass))] public interface RevBatchJobInfo : IRevBatchJobInfo { }
    [ComImport, Guid("C2A6E89B-AF66-4ACE-8192-85D6589A6FE2"), CoClass(typeof(RevBatchJobXMLClass))] public interface RevBatchJobXML : IRevBatchJobXML { }
    [ComImport, Guid("EA3BE26E-56C9-49B8-9E25-81762A5DFACE"), CoClass(typeof(RevBatchRunInfoClass))] public interface RevBatchRunInfo : IRevBatchRunInfo { }
    [ComImport, Guid("22EAE4BC-5911-42DE-8151-0D6EEDF63130"), CoClass(typeof(RevBatchRunTableClass))] public interface RevBatchRunTable : IRevBatchRunTable { }
    [ComImport, Guid("C4DD8F95-3346-49CE-BB7B-99F6321A64B9"), CoClass(typeof(RevCNTCheckClass))] public interface RevCNTCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("AEA901A4-0D68-4934-A08F-758FF4B5019C"), CoClass(typeof(RevCNTCollectionClass))] public interface RevCNTCollection : IRevCNTCollection { }
    [ComImport, Guid("4FB840B7-F68B-48B2-9DD5-9C8147F359C0"), CoClass(typeof(RevCNTHelperClass))] public interface RevCNTHelper : IRevCNTHelper { }
    [ComImport, Guid("7456187A-3073-4A01-A30E-93965BF1EFDE"), CoClass(typeof(RevCNTManagerClass))] public interface RevCNTManager : IRevCNTManager { }
    [ComImport, Guid("D3F1A5D6-23D9-4B12-ABB0-1F98DDC5B276"), CoClass(typeof(RevChangeSlopeDirectionCheckClass))] public interface RevChangeSlopeDirectionCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("3492AD79-A772-4ED9-A19A-30571654EFC7"), CoClass(typeof(RevCheckAcrossTimeHelperClass))] public interface RevCheckAcrossTimeHelper : IRevCheckAcrossTimeHelper { }
    [ComImport, Guid("97DC82DE-2709-4964-8D58-6B36666347B0"), CoClass(typeof(RevFeatureServiceLayerResourceClass))] public interface RevFeatureServiceLayerResource : IRevResource { }
    [ComImport, Guid("5B123104-234F-4A70-8D20-9CC7F3158F4E"), CoClass(typeof(RevFolderResourceClass))] public interface RevFolderResource : IRevResource { }
    [ComImport, Guid("03D1AC9E-D2E4-4E34-8121-F85C4C379FD3"), CoClass(typeof(RevFullDatabaseFilterClass))] public interface RevFullDatabaseFilter : IRevFullDatabaseFilter { }
    [ComImport, Guid("DD8733D4-53C2-4A10-8464-6742636216E4"), CoClass(typeof(RevGPCancelProcessClass))] public interface RevGPCancelProcess : IRevGPCancelProcess { }
    [ComImport, Guid("CA5C29E2-18C9-4702-92A5-6AC810B27181"), CoClass(typeof(RevGeoOnGeoCheckClass))] public interface RevGeoOnGeoCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("B8DD5BDF-332B-4E4D-890C-99F21A64CEA0"), CoClass(typeof(RevGeometryCheckConfigClass))] public interface RevGeometryCheckConfig : IRevGeometryCheckConfig { }
    [ComImport, Guid("0DA0EAF7-167A-48E5-A290-D8024DC7143A"), CoClass(typeof(RevGeometryCheckConfigCollectionClass))] public interface RevGeometryCheckConfigCollection : IRevGeometryCheckConfigCollection { }
    [ComImport, Guid("7DC70083-86D9-4063-9E91-C5F5C94A5BC6"), CoClass(typeof(RevResourceRelationshipClassClass))] public interface RevResourceRelationshipClass : IRevResource { }
    [ComImport, Guid("B00C8B3A-BB1A-4E46-85FD-A80C02BC36A1"), CoClass(typeof(RevResourceRowClass))] public interface RevResourceRow : IRevResource { }
    [ComImport, Guid("B5143647-527D-492D-A836-731C31012E80"), CoClass(typeof(RevResourceSummaryClass))] public interface RevResourceSummary : IRevResourceSummary { }
    [ComImport, Guid("7BAE008E-E91E-4E81-BC53-3E6D236F172B"), CoClass(typeof(RevResourceSummaryCollectionClass))] public interface RevResourceSummaryCollection : IRevResourceSummaryCollection { }
    [ComImport, Guid("527AC61A-305F-4AAF-B128-4ADF6F4EE7B4"), CoClass(typeof(RevResourceTopoFeatureClass))] public interface RevResourceTopoFeature : IRevResourceTopoFeature { }
    [ComImport, Guid("828B2E28-1FC3-4809-B2B8-5FF890E90F13"), CoClass(typeof(RevResourceWorkspaceClass))] public interface RevResourceWorkspace : IRevResource { }
    [ComImport, Guid("3A22261B-26D7-4C97-BC46-11350D2E9967"), CoClass(typeof(RevResultClass))] public interface RevResult : IRevResult { }
    [ComImport, Guid("38F1D4E4-DD49-4DA5-8CD8-2BBDACFAE5BF"), CoClass(typeof(RevResultEnumClass))] public interface RevResultEnum : IRevResultEnum2 { }
    [ComImport, Guid("9C613B9F-C627-4E02-94D2-26407D3EFC07"), CoClass(typeof(RevResultHelperClass))] public interface RevResultHelper : IRevResultHelper { }
    [ComImport, Guid("353717A1-E349-4231-A11C-916BABEF7B83"), CoClass(typeof(RevSessionManagerClass))] public interface RevSessionManager : IRevSessionManager { }
    [ComImport, Guid("3FB71491-4037-45A7-83A5-5D41A2E58171"), CoClass(typeof(RevSessionNameClass))] public interface RevSessionName : IRevSessionName { }
    [ComImport, Guid("14163C4D-CE00-4921-A9FD-2C2F7B859163"), CoClass(typeof(RevSessionNameEnumClass))] public interface RevSessionNameEnum : IRevSessionNameEnum { }
    [ComImport, Guid("8DF045E2-38DD-4001-88B7-4046F0E203A7"), CoClass(typeof(RevSessionPropertiesClass))] public interface RevSessionProperties : IRevSessionProperties { }
    [ComImport, Guid("D66538FC-31A7-4F53-A278-526166B1FCEB"), CoClass(typeof(RevSubtypeFilterClass))] public interface RevSubtypeFilter : IRevSubtypeFilter { }
    [ComImport, Guid("D04EABEE-2AA4-4D27-82C9-51F8BE2555FD"), CoClass(typeof(RevSubtypesCheckClass))] public interface RevSubtypesCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("E810EC77-34A6-46A4-A5B7-A30B6ACAC794"), CoClass(typeof(RevTableCacheClass))] public interface RevTableCache : IRevTableCache { }
    [ComImport, Guid("F9FA581E-A692-41BC-A9EA-9B1D0A91A394"), CoClass(typeof(RevTableWriterClass))] public interface RevTableWriter : IRevTableWriter2 { }
    [ComImport, Guid("C0D3BBFD-EED6-470B-B6C6-4A199F396A9F"), CoClass(typeof(RevTopologyElementTypeFilterClass))] public interface RevTopologyElementTypeFilter : IRevResourceFilter { }
    [ComImport, Guid("2583B05C-7B28-4FF8-B576-13CAC669541E"), CoClass(typeof(RevTopologyResourceClass))] public interface RevTopologyResource : IRevResource { }
    [ComImport, Guid("E8248D21-090E-4FA6-9917-B2ACE97EB774"), CoClass(typeof(RevTopologyRuleClass))] public interface RevTopologyRule : IRevTopologyRule { }
    [ComImport, Guid("42856163-127F-4B84-91EB-F6D6E974C376"), CoClass(typeof(RevTopologyRulesCheckClass))] public interface RevTopologyRulesCheck : IRevCheck { }
    [ComImport, Guid("68E831FB-CE39-419A-A7CF-B6073CECE8E9"), CoClass(typeof(RevTopologyRulesCollectionClass))] public interface RevTopologyRulesCollection : IRevTopologyRulesCollection { }
    [ComImport, Guid("1DC6CBC0-1C35-4CFA-B46E-CAEE30696316"), CoClass(typeof(RevTraceDebuggerClass))] public interface RevTraceDebugger : IRevTraceDebugger { }
    [ComImport, Guid("1EF5E608-1B94-4DCF-80B0-5DD6EB855F04"), CoClass(typeof(RevUniqueIDCheckClass))] public interface RevUniqueIDCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("6F9B5A1E-9F01-40E1-AE21-60CBC43B7966"), CoClass(typeof(RevUnnecessaryNodesCheckClass))] public interface RevUnnecessaryNodesCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("5DC6517E-2A62-4673-B361-6213F394F6FD"), CoClass(typeof(RevUnnecessaryPolygonBoundariesCheckClass))] public interface RevUnnecessaryPolygonBoundariesCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("3ABD2BEF-83F0-4428-9F26-E2D876A7A34D"), CoClass(typeof(RevUtilsClass))] public interface RevUtils : IRevUtils { }
    [ComImport, Guid("0DFB854E-69D0-47B8-B364-62110015E141"), CoClass(typeof(RevVVTCheckClass))] public interface RevVVTCheck : IRevCheckConfigUpdater { }
    [ComImport, Guid("D0B37FAB-868D-413A-B740-53F4C2457128"), CoClass(typeof(RevValencyCheckClass))] public interface RevValencyCheck : IRevCheck { }
    [ComImport, Guid("40161DCC-41A7-4FCE-B311-67515C0177C8"), CoClass(typeof(RevWorkspaceDatasetCacheClass))] public interface RevWorkspaceDatasetCache : IRevWorkspaceDatasetCache { }
    [ComImport, Guid("8D9FBCB0-E2BB-4564-A637-2BE27137E2BF"), CoClass(typeof(RevWorkspaceFactoryClass))] public interface RevWorkspaceFactory : IRevWorkspaceFactory { }
    [ComImport, Guid("006C10A3-078F-4CCB-A5D1-E0E165FCE782"), CoClass(typeof(RevWorkspaceFieldsClass))] public interface RevWorkspaceFields : IRevWorkspaceFields { }
    [ComImport, Guid("1D7E6D1D-4D4F-41DD-A432-7A10DFF8FC94"), CoClass(typeof(RevXPathExpressionClass))] public interface RevXPathExpression : IRevXPathExpression { }
    [ComImport, Guid("356C43A8-49F4-40E7-9235-30E50C48E31C"), CoClass(typeof(RevXPathExpressionCollectionClass))] public interface RevXPathExpressionCollection : IRevXPathExpressionCollection { }
    [ComImport, Guid("4DD3E1A3-7699-425E-936B-0BD7A2FB973C"), CoClass(typeof(ReviewerBatchJobHelperClass))] public interface ReviewerBatchJobHelper : IReviewerBatchJobHelper { }
    [ComImport, Guid("D0BE4FC6-0844-47B2-A27E-C625C7F73ACE"), CoClass(typeof(ReviewerErrorClass))] public interface ReviewerError : IReviewerError { }
    [ComImport, Guid("B6EDB385-2C54-4493-8D39-86454C9B2D21"), CoClass(typeof(ValueEvaluationRuleHelperClass))] public interface ValueEvaluationRuleHelper : IValueEvaluationRuleHelper { }
    [ComImport, Guid("C6FA34FF-5591-4B18-91AF-4CF036D45A20"), CoClass(typeof(VersionDifferencesClass))] public interface VersionDifferences : IVersionDifferences { }
    [ComImport, Guid("B269A1C6-72FB-4374-B6F5-368C87489709"), CoClass(typeof(WorkspaceEditEventsProxyClass))] public interface WorkspaceEditEventsProxy : Geodatabase.IWorkspaceEditEvents { }
    /// <summary>
    /// Most interfaces from here on are declared with no members in this stub, while the Data
    /// Reviewer library gives them properties and methods. Code built against the stub can hold and
    /// pass these objects but cannot call anything on them.
    /// </summary>
    public interface IBSTRArray { }
    public interface IExpressionPropertyValue { }
    public interface IPLTSProcessingErrorCollection { }
    public interface IRegularExpressionConstraint { }
    public interface IRevBatchJobInfo { }
    public interface IRevBatchJobLoadError { }
    public interface IRevCNTHelper { }
    public interface IRevCNTManager { }
    /// <summary>
    /// Only the property that the callers read is declared here. The library's IRevCheck has
    /// further members.
    /// </summary>
    public interface IRevCheck
    {
        IRevResourceCollection ResourceCollection { get; }
    }
    public interface IRevCheckAcrossTimeHelper { }
    public interface IRevCheckConfig { }
    public interface IRevCheckConfigUpdater { }
    public interface IRevCheckRunTable { }
    public interface IRevCustomFieldEnum { }
    public interface IRevFullDatabaseFilter { }
    public interface IRevGPCancelProcess { }
    public interface IRevGeometryCheckConfig { }
    public interface IRevGeometryCheckConfigCollection { }
    public interface IRevLayerResource { }
    public interface IRevResource
    {
        object Resource { get; }
        reviewerResourceType ResourceType { get; }
    }
    public interface IRevResourceCollection
    {
        IRevResource ResourceToValidate { get; }
    }
    public interface IRevResourceContainer { }
    public interface IRevResourceFilter { }
    public interface IRevResourceFilterSet { }
    public interface IRevResourceName { }
    public interface IRevResourceProperties { }
    public interface IRevResourceRowConfig { }
    public interface IRevResourceSummary { }
    public interface IRevResourceSummaryCollection { }
    public interface IRevResourceTopoFeature { }
    public interface IRevResult { }
    public interface IRevResultEnum { }
    public interface IRevResultEnum2 { }
    public interface IRevResultHelper { }
    public interface IRevResultHelper2
    {
        void AddFeatureResultProperties(IRevResult ipResult, Geometry.IGeometry ipGeometry, IRevResource ipResource, IRevCustomFieldEnum ipCustomFields);
        void AddRowResultProperties(IRevResult ipResult, IRevResource ipResource, IRevCustomFieldEnum ipCustomFields);
        string GetNotes(IRevResult ipResult);
        void PutNotes(IRevResult ipResult, string sNotes);
        string GetParamString(IRevResult ipResult);
        void PutParamString(IRevResult ipResult, string sParams);
        Geometry.IGeometry GetGeometry(IRevResult ipResult);
        IRevResource GetResource(IRevResult ipResult);
        stdole.IPicture GetBitmap(IRevResult ipResult);
        void PutBitmap(IRevResult ipResult, stdole.IPicture ipPic);
        string GetSubtypeText(IRevResult ipResult);
        void PutSubtypeText(IRevResult ipResult, string sSubtypeText);
        void AddFeatureResultProperties2(IRevResult ipResult, Geometry.IGeometry ipGeometry, IRevResource ipResource, IRevCustomFieldEnum ipCustomFields);
    }
    public interface IRevSelectionSetEvents
    {
        void SelectionChanged(reviewerTableSelection A_1, Geodatabase.IFIDSet A_2);
    }
    public interface IRevSelectionSetEvents_Event { }
    public interface IRevSession { }
    [ComImport, Guid("7E3C1B20-5D4A-4F6E-8B19-2A0C9D3E4F51"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IRevSessionManager
    {
        IRevSessionNameEnum GetRevSessionNames(Geodatabase.IWorkspace ipRevSessionWorkspace);
        bool WorkspaceContainsRevTables(Geodatabase.IWorkspace ipRevSessionWorkspace, bool vblnCurrentVersionOnly);
    }
    public interface IRevSessionName
    {
        string Name { get; }
    }
    public interface IRevSessionNameEnum
    {
        void Reset();
        IRevSessionName Next();
    }
    public interface IRevSessionProperties { }
    public interface IRevSubtypeFilter { }
    public interface IRevTable { }
    public interface IRevTableBasedFilter { }
    public interface IRevTableCache { }
    public interface IRevTableRow { }
    public interface IRevTableRowEnum { }
    public interface IRevTableWriter2 { }
    public interface IRevTopologyElementTypeFilter { }
    public interface IRevTopologyRule { }
    public interface IRevTopologyRulesCollection { }
    public interface IRevTraceDebugger { }
    public interface IRevUtils { }
    public interface IRevWorkspaceDatasetCache { }
    public interface IRevWorkspaceFactory { }
    public interface IRevWorkspaceFields { }
    public interface IRevXPathExpression { }
    public interface IRevXPathExpressionCollection { }
    [ComImport, Guid("7E3C1B20-5D4A-4F6E-8B19-2A0C9D3E4F52"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IReviewerBatchJobHelper
    {
        IRevBatchJob OpenBatchJob(string bstrBatchJobLocation, IPLTSProcessingErrorCollection ipProcessErrors);
    }
    public interface IReviewerError { }
    public interface IValueEvaluationRuleHelper { }
    public interface IVersionDifferences { }
    public interface _IRevCheckRunTableEvents_Event { }
    public interface _IRevEngineExtensionEvents_Event { }
    public interface _IRevTableEvents2_Event { }
    public interface _IRevTableEvents_Event { }
    public delegate void IRevSelectionSetEvents_SelectionChangedEventHandler(reviewerTableSelection A_1, Geodatabase.IFIDSet A_2);
}
