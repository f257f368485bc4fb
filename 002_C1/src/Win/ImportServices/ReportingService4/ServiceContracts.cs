// Service, message and data contracts of the report server's ReportService2005 SOAP service, written from how
// ReportingService2005SoapClient and C1Ssrs call them (the generated proxy held only the client class).
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.ServiceModel;
using System.Xml.Serialization;

namespace C1.Win.ImportServices.ReportingService4 {
    /// <summary>
    /// Namespace sets the contract's XML namespace. Because no Name is given, the contract name is
    /// the interface name, and endpoint configuration finds the contract by its full type name,
    /// C1.Win.ImportServices.ReportingService4.ReportingService2005Soap. Every operation below
    /// builds its Action from Soap.Ns, and every message contract uses it as its wrapper namespace,
    /// so changing the constant moves all of them together.
    /// </summary>
    [ServiceContract(Namespace = Soap.Ns)]
    public interface ReportingService2005Soap {
        /// <summary>
        /// The Action is spelled out as Soap.Ns + "/ListSecureMethods". Left to WCF's default, it
        /// would become Soap.Ns + "/ReportingService2005Soap/ListSecureMethods" (namespace,
        /// contract name, operation name), which is a different SOAPAction. ReplyAction = "*" makes
        /// the client accept a reply under any action. XmlSerializerFormat hands the message
        /// contracts to XmlSerializer, so public fields and the Xml* attributes on the data types
        /// decide the XML.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListSecureMethods", ReplyAction = "*"), XmlSerializerFormat]
        ListSecureMethodsResponse ListSecureMethods(ListSecureMethodsRequest request);
        /// <summary>
        /// AsyncPattern = true marks the Begin half of the asynchronous form. WCF drops the "Begin"
        /// prefix to get the operation name ListSecureMethods and folds this method and the
        /// synchronous one into one operation, which needs both to declare the same Action and
        /// message types. The call returns at once; callback runs when the reply or a failure
        /// arrives, and asyncState comes back as IAsyncResult.AsyncState.
        /// </summary>
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListSecureMethods", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListSecureMethods(ListSecureMethodsRequest request, AsyncCallback callback, object asyncState);
        /// <summary>
        /// End carries no attribute; WCF pairs it with BeginListSecureMethods by the "End" prefix
        /// and the IAsyncResult parameter. It must receive the IAsyncResult that Begin returned. It
        /// is where the reply becomes a ListSecureMethodsResponse, or where a SOAP fault or
        /// transport error from the call is thrown. Each Begin call needs exactly one End call.
        /// </summary>
        ListSecureMethodsResponse EndListSecureMethods(IAsyncResult result);
        /// <summary>
        /// The CreateBatch wrapper is sent empty, and the reply's only body element is the BatchID
        /// string, which reads as null if the reply lacks it. CancelBatch and ExecuteBatch, which
        /// follow, send no body members at all, only a BatchHeader in the SOAP Header.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateBatch", ReplyAction = "*"), XmlSerializerFormat]
        CreateBatchResponse CreateBatch(CreateBatchRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateBatch", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateBatch(CreateBatchRequest request, AsyncCallback callback, object asyncState);
        CreateBatchResponse EndCreateBatch(IAsyncResult result);
        /// <summary>
        /// Request and reply bodies are both empty wrappers, so the call returns nothing a caller
        /// can inspect except ServerInfoHeader. Success shows only as the absence of a
        /// FaultException or communication error.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CancelBatch", ReplyAction = "*"), XmlSerializerFormat]
        CancelBatchResponse CancelBatch(CancelBatchRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CancelBatch", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCancelBatch(CancelBatchRequest request, AsyncCallback callback, object asyncState);
        CancelBatchResponse EndCancelBatch(IAsyncResult result);
        /// <summary>
        /// Shares its message shapes with CancelBatch, so on the wire the two differ only in the
        /// Action, here Soap.Ns + "/ExecuteBatch", and in the wrapper names ExecuteBatch and
        /// ExecuteBatchResponse. A wrong word in either string sends this request under the other
        /// operation's name.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ExecuteBatch", ReplyAction = "*"), XmlSerializerFormat]
        ExecuteBatchResponse ExecuteBatch(ExecuteBatchRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ExecuteBatch", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginExecuteBatch(ExecuteBatchRequest request, AsyncCallback callback, object asyncState);
        ExecuteBatchResponse EndExecuteBatch(IAsyncResult result);
        /// <summary>
        /// Sends a Property array in the body and reads the answer from Values, a second Property
        /// array. XmlSerializer writes each item as a Property element. If the reply has no Values
        /// element, the field stays null rather than becoming an empty array, so code that loops
        /// over it checks for null first.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetSystemProperties", ReplyAction = "*"), XmlSerializerFormat]
        GetSystemPropertiesResponse GetSystemProperties(GetSystemPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetSystemProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetSystemProperties(GetSystemPropertiesRequest request, AsyncCallback callback, object asyncState);
        GetSystemPropertiesResponse EndGetSystemProperties(IAsyncResult result);
        /// <summary>
        /// Write-side partner of GetSystemProperties: the Property array goes out as the Properties
        /// body element, and the reply has no body members. Unlike the other Set operations in this
        /// contract, its request carries no BatchHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetSystemProperties", ReplyAction = "*"), XmlSerializerFormat]
        SetSystemPropertiesResponse SetSystemProperties(SetSystemPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetSystemProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetSystemProperties(SetSystemPropertiesRequest request, AsyncCallback callback, object asyncState);
        SetSystemPropertiesResponse EndSetSystemProperties(IAsyncResult result);
        /// <summary>
        /// The item to delete is addressed by the Item string alone. The BatchHeader travels in the
        /// SOAP Header, so it takes no place in the body's Order numbering. The reply body is
        /// empty, so finishing without an exception is the only sign of success.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/DeleteItem", ReplyAction = "*"), XmlSerializerFormat]
        DeleteItemResponse DeleteItem(DeleteItemRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/DeleteItem", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginDeleteItem(DeleteItemRequest request, AsyncCallback callback, object asyncState);
        DeleteItemResponse EndDeleteItem(IAsyncResult result);
        /// <summary>
        /// Item (Order 0) and Target (Order 1) are both plain path strings, and only the element
        /// names tell them apart. Assigning the values to the wrong fields sends the move the other
        /// way round with no error on the client side.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/MoveItem", ReplyAction = "*"), XmlSerializerFormat]
        MoveItemResponse MoveItem(MoveItemRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/MoveItem", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginMoveItem(MoveItemRequest request, AsyncCallback callback, object asyncState);
        MoveItemResponse EndMoveItem(IAsyncResult result);
        /// <summary>
        /// Recursive has no Specified companion, so it is always sent, as false when the caller
        /// leaves it unset. Each CatalogItem in the reply gets its Type by matching the element
        /// text to an ItemTypeEnum member name.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListChildren", ReplyAction = "*"), XmlSerializerFormat]
        ListChildrenResponse ListChildren(ListChildrenRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListChildren", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListChildren(ListChildrenRequest request, AsyncCallback callback, object asyncState);
        ListChildrenResponse EndListChildren(IAsyncResult result);
        /// <summary>
        /// The reply's element name and item type match ListChildren's (CatalogItems of
        /// CatalogItem), so code that reads one reply can read the other. The request has only the
        /// Item path and no Recursive flag.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListDependentItems", ReplyAction = "*"), XmlSerializerFormat]
        ListDependentItemsResponse ListDependentItems(ListDependentItemsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListDependentItems", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListDependentItems(ListDependentItemsRequest request, AsyncCallback callback, object asyncState);
        ListDependentItemsResponse EndListDependentItems(IAsyncResult result);
        /// <summary>
        /// GetPropertiesRequest is the only request here with an ItemNamespaceHeader. The item path
        /// and the Property entries asked for go in the body, and the values come back in the
        /// reply's Values array.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetProperties", ReplyAction = "*"), XmlSerializerFormat]
        GetPropertiesResponse GetProperties(GetPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetProperties(GetPropertiesRequest request, AsyncCallback callback, object asyncState);
        GetPropertiesResponse EndGetProperties(IAsyncResult result);
        /// <summary>
        /// Uses a BatchHeader where GetProperties uses an ItemNamespaceHeader. Its reply has no
        /// Values, so reading back what was set takes a separate GetProperties call.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetProperties", ReplyAction = "*"), XmlSerializerFormat]
        SetPropertiesResponse SetProperties(SetPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetProperties(SetPropertiesRequest request, AsyncCallback callback, object asyncState);
        SetPropertiesResponse EndSetProperties(IAsyncResult result);
        /// <summary>
        /// The reply's Type element holds an ItemTypeEnum member name such as LinkedReport. Text
        /// that matches none of the seven members makes XmlSerializer throw while reading the
        /// reply, and the error surfaces from this method or from EndGetItemType.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetItemType", ReplyAction = "*"), XmlSerializerFormat]
        GetItemTypeResponse GetItemType(GetItemTypeRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetItemType", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetItemType(GetItemTypeRequest request, AsyncCallback callback, object asyncState);
        GetItemTypeResponse EndGetItemType(IAsyncResult result);
        /// <summary>
        /// Folder, Parent and Properties go at Orders 0 to 2 under a BatchHeader. The reply has no
        /// body, so nothing about the created folder comes back beyond ServerInfoHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateFolder", ReplyAction = "*"), XmlSerializerFormat]
        CreateFolderResponse CreateFolder(CreateFolderRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateFolder", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateFolder(CreateFolderRequest request, AsyncCallback callback, object asyncState);
        CreateFolderResponse EndCreateFolder(IAsyncResult result);
        /// <summary>
        /// Definition is a byte array, which XmlSerializer sends as base64 text at four characters
        /// per three bytes, so a 3,000-byte definition becomes 4,000 characters. Overwrite is
        /// always sent (false unless set), and any Warning elements come back in Warnings.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateReport", ReplyAction = "*"), XmlSerializerFormat]
        CreateReportResponse CreateReport(CreateReportRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateReport", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateReport(CreateReportRequest request, AsyncCallback callback, object asyncState);
        CreateReportResponse EndCreateReport(IAsyncResult result);
        /// <summary>
        /// The reply's Definition arrives as base64 text and is decoded into bytes without further
        /// change. Turning those bytes into a string or XML, and choosing the text encoding, is
        /// left to the caller.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetReportDefinition", ReplyAction = "*"), XmlSerializerFormat]
        GetReportDefinitionResponse GetReportDefinition(GetReportDefinitionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetReportDefinition", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetReportDefinition(GetReportDefinitionRequest request, AsyncCallback callback, object asyncState);
        GetReportDefinitionResponse EndGetReportDefinition(IAsyncResult result);
        /// <summary>
        /// Replaces the definition of the item at the Report path. It uses the same base64
        /// Definition and the same Warnings reply as CreateReport, but has no Parent, Overwrite or
        /// Properties members.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetReportDefinition", ReplyAction = "*"), XmlSerializerFormat]
        SetReportDefinitionResponse SetReportDefinition(SetReportDefinitionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetReportDefinition", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetReportDefinition(SetReportDefinitionRequest request, AsyncCallback callback, object asyncState);
        SetReportDefinitionResponse EndSetReportDefinition(IAsyncResult result);
        /// <summary>
        /// Six body members run from Resource at Order 0 to Properties at Order 5, with Contents
        /// sent as base64. The reply carries no body, unlike CreateReport, which returns Warnings.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateResource", ReplyAction = "*"), XmlSerializerFormat]
        CreateResourceResponse CreateResource(CreateResourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateResource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateResource(CreateResourceRequest request, AsyncCallback callback, object asyncState);
        CreateResourceResponse EndCreateResource(IAsyncResult result);
        /// <summary>
        /// Sends Resource, Contents and MimeType in that order under a BatchHeader. Base64 rounds
        /// up to whole groups of four characters, so 10 bytes become 16 characters: three full
        /// groups plus one padded group.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetResourceContents", ReplyAction = "*"), XmlSerializerFormat]
        SetResourceContentsResponse SetResourceContents(SetResourceContentsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetResourceContents", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetResourceContents(SetResourceContentsRequest request, AsyncCallback callback, object asyncState);
        SetResourceContentsResponse EndSetResourceContents(IAsyncResult result);
        /// <summary>
        /// The reply returns Contents and MimeType at Orders 0 and 1, the same two values
        /// SetResourceContents takes, so a resource read here can be written back with its type
        /// string unchanged.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetResourceContents", ReplyAction = "*"), XmlSerializerFormat]
        GetResourceContentsResponse GetResourceContents(GetResourceContentsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetResourceContents", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetResourceContents(GetResourceContentsRequest request, AsyncCallback callback, object asyncState);
        GetResourceContentsResponse EndGetResourceContents(IAsyncResult result);
        /// <summary>
        /// Report, HistoryID, ForRendering, Values and Credentials go at Orders 0 to 4, and
        /// ForRendering is always sent (false unless set). The reply's ReportParameter items carry
        /// Specified flags, so a caller can tell an element the server left out from one sent with
        /// the type's default value.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetReportParameters", ReplyAction = "*"), XmlSerializerFormat]
        GetReportParametersResponse GetReportParameters(GetReportParametersRequest request);
        /// <summary>
        /// asyncState can carry whatever identifies this request, such as the report path, because
        /// the callback gets only the IAsyncResult and reads that object back from
        /// IAsyncResult.AsyncState.
        /// </summary>
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetReportParameters", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetReportParameters(GetReportParametersRequest request, AsyncCallback callback, object asyncState);
        GetReportParametersResponse EndGetReportParameters(IAsyncResult result);
        /// <summary>
        /// Sends ReportParameter objects back. Of their nine Specified pairs, only those whose flag
        /// is true are written. A parameter read from GetReportParameters therefore goes back with
        /// the same optional value-typed elements unless the caller changes the flags.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetReportParameters", ReplyAction = "*"), XmlSerializerFormat]
        SetReportParametersResponse SetReportParameters(SetReportParametersRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetReportParameters", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetReportParameters(SetReportParametersRequest request, AsyncCallback callback, object asyncState);
        SetReportParametersResponse EndSetReportParameters(IAsyncResult result);
        /// <summary>
        /// Link is the third body element, after Report and Parent and before Properties. No
        /// definition bytes are sent, unlike CreateReport, and the reply has no body.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateLinkedReport", ReplyAction = "*"), XmlSerializerFormat]
        CreateLinkedReportResponse CreateLinkedReport(CreateLinkedReportRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateLinkedReport", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateLinkedReport(CreateLinkedReportRequest request, AsyncCallback callback, object asyncState);
        CreateLinkedReportResponse EndCreateLinkedReport(IAsyncResult result);
        /// <summary>
        /// Returns the single Link string for a Report path. GetReportLinkResponse has no other
        /// body member, so a null Link is the only way an absent value shows.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetReportLink", ReplyAction = "*"), XmlSerializerFormat]
        GetReportLinkResponse GetReportLink(GetReportLinkRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetReportLink", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetReportLink(GetReportLinkRequest request, AsyncCallback callback, object asyncState);
        GetReportLinkResponse EndGetReportLink(IAsyncResult result);
        /// <summary>
        /// Sends Report and Link under a BatchHeader, the same two strings GetReportLink deals in,
        /// and gets back only ServerInfoHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetReportLink", ReplyAction = "*"), XmlSerializerFormat]
        SetReportLinkResponse SetReportLink(SetReportLinkRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetReportLink", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetReportLink(SetReportLinkRequest request, AsyncCallback callback, object asyncState);
        SetReportLinkResponse EndSetReportLink(IAsyncResult result);
        /// <summary>
        /// Format and DeviceInfo are sent as plain strings, so markup placed in DeviceInfo is
        /// escaped as text by XmlSerializer rather than embedded as XML. The reply pairs the Result
        /// bytes with their MimeType.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetRenderResource", ReplyAction = "*"), XmlSerializerFormat]
        GetRenderResourceResponse GetRenderResource(GetRenderResourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetRenderResource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetRenderResource(GetRenderResourceRequest request, AsyncCallback callback, object asyncState);
        GetRenderResourceResponse EndGetRenderResource(IAsyncResult result);
        /// <summary>
        /// ExecutionSetting goes at Order 1 and the ScheduleDefinitionOrReference Item at Order 2.
        /// GetExecutionOptions returns the same two members in the same order, so values read there
        /// can be sent back here.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetExecutionOptions", ReplyAction = "*"), XmlSerializerFormat]
        SetExecutionOptionsResponse SetExecutionOptions(SetExecutionOptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetExecutionOptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetExecutionOptions(SetExecutionOptionsRequest request, AsyncCallback callback, object asyncState);
        SetExecutionOptionsResponse EndSetExecutionOptions(IAsyncResult result);
        /// <summary>
        /// The request takes only the Report path. Both reply members are XmlSerializer types in
        /// Soap.Ns, so the reply's element names must match ExecutionSetting and Item exactly, case
        /// included, to be read.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetExecutionOptions", ReplyAction = "*"), XmlSerializerFormat]
        GetExecutionOptionsResponse GetExecutionOptions(GetExecutionOptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetExecutionOptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetExecutionOptions(GetExecutionOptionsRequest request, AsyncCallback callback, object asyncState);
        GetExecutionOptionsResponse EndGetExecutionOptions(IAsyncResult result);
        /// <summary>
        /// CacheReport is always sent as a bool, and Item, an ExpirationDefinition, follows at
        /// Order 2. GetCacheOptions returns the same pair at Orders 0 and 1, since its reply has no
        /// Report member ahead of them.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetCacheOptions", ReplyAction = "*"), XmlSerializerFormat]
        SetCacheOptionsResponse SetCacheOptions(SetCacheOptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetCacheOptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetCacheOptions(SetCacheOptionsRequest request, AsyncCallback callback, object asyncState);
        SetCacheOptionsResponse EndSetCacheOptions(IAsyncResult result);
        /// <summary>
        /// A reply without these elements reads as CacheReport false and Item null, because neither
        /// member has a Specified flag.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetCacheOptions", ReplyAction = "*"), XmlSerializerFormat]
        GetCacheOptionsResponse GetCacheOptions(GetCacheOptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetCacheOptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetCacheOptions(GetCacheOptionsRequest request, AsyncCallback callback, object asyncState);
        GetCacheOptionsResponse EndGetCacheOptions(IAsyncResult result);
        /// <summary>
        /// Sends only the Report path, under a BatchHeader, and the reply has no body. Unlike
        /// CreateReportHistorySnapshot, nothing that identifies a snapshot comes back.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/UpdateReportExecutionSnapshot", ReplyAction = "*"), XmlSerializerFormat]
        UpdateReportExecutionSnapshotResponse UpdateReportExecutionSnapshot(UpdateReportExecutionSnapshotRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/UpdateReportExecutionSnapshot", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginUpdateReportExecutionSnapshot(UpdateReportExecutionSnapshotRequest request, AsyncCallback callback, object asyncState);
        UpdateReportExecutionSnapshotResponse EndUpdateReportExecutionSnapshot(IAsyncResult result);
        /// <summary>
        /// Same request shape as UpdateReportExecutionSnapshot (a BatchHeader plus one Report
        /// element), so only the Action and wrapper names tell the two apart.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/FlushCache", ReplyAction = "*"), XmlSerializerFormat]
        FlushCacheResponse FlushCache(FlushCacheRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/FlushCache", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginFlushCache(FlushCacheRequest request, AsyncCallback callback, object asyncState);
        FlushCacheResponse EndFlushCache(IAsyncResult result);
        /// <summary>
        /// The ListJobs wrapper is sent empty, and each item of the reply's Jobs array is read as a
        /// Job object.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListJobs", ReplyAction = "*"), XmlSerializerFormat]
        ListJobsResponse ListJobs(ListJobsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListJobs", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListJobs(ListJobsRequest request, AsyncCallback callback, object asyncState);
        ListJobsResponse EndListJobs(IAsyncResult result);
        /// <summary>
        /// CancelJobResult is a bool with no Specified flag. It reads as false both when the server
        /// sends false and when the element is absent, so the result alone cannot tell those two
        /// cases apart.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CancelJob", ReplyAction = "*"), XmlSerializerFormat]
        CancelJobResponse CancelJob(CancelJobRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CancelJob", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCancelJob(CancelJobRequest request, AsyncCallback callback, object asyncState);
        CancelJobResponse EndCancelJob(IAsyncResult result);
        /// <summary>
        /// Definition here is a DataSourceDefinition object, written as nested XML in Soap.Ns, not
        /// a byte array as in CreateReport and CreateModel. Overwrite, at Order 2, is always sent.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateDataSource", ReplyAction = "*"), XmlSerializerFormat]
        CreateDataSourceResponse CreateDataSource(CreateDataSourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateDataSource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateDataSource(CreateDataSourceRequest request, AsyncCallback callback, object asyncState);
        CreateDataSourceResponse EndCreateDataSource(IAsyncResult result);
        /// <summary>
        /// Returns the stored DataSourceDefinition in the reply's Definition element, the same type
        /// that CreateDataSource and SetDataSourceContents send.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetDataSourceContents", ReplyAction = "*"), XmlSerializerFormat]
        GetDataSourceContentsResponse GetDataSourceContents(GetDataSourceContentsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetDataSourceContents", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetDataSourceContents(GetDataSourceContentsRequest request, AsyncCallback callback, object asyncState);
        GetDataSourceContentsResponse EndGetDataSourceContents(IAsyncResult result);
        /// <summary>
        /// Sends DataSource and Definition under a BatchHeader, without the Parent, Overwrite and
        /// Properties members that CreateDataSource has.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetDataSourceContents", ReplyAction = "*"), XmlSerializerFormat]
        SetDataSourceContentsResponse SetDataSourceContents(SetDataSourceContentsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetDataSourceContents", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetDataSourceContents(SetDataSourceContentsRequest request, AsyncCallback callback, object asyncState);
        SetDataSourceContentsResponse EndSetDataSourceContents(IAsyncResult result);
        /// <summary>
        /// The DataSource path is the only body member, sent under a BatchHeader, and the reply
        /// carries no body.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/EnableDataSource", ReplyAction = "*"), XmlSerializerFormat]
        EnableDataSourceResponse EnableDataSource(EnableDataSourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/EnableDataSource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginEnableDataSource(EnableDataSourceRequest request, AsyncCallback callback, object asyncState);
        EnableDataSourceResponse EndEnableDataSource(IAsyncResult result);
        /// <summary>
        /// Mirrors EnableDataSource member for member, so the Action and the wrapper names are all
        /// that tell the two requests apart.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/DisableDataSource", ReplyAction = "*"), XmlSerializerFormat]
        DisableDataSourceResponse DisableDataSource(DisableDataSourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/DisableDataSource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginDisableDataSource(DisableDataSourceRequest request, AsyncCallback callback, object asyncState);
        DisableDataSourceResponse EndDisableDataSource(IAsyncResult result);
        /// <summary>
        /// DataSources is a DataSource array tied to the Item path. GetItemDataSources returns the
        /// same element name and item type, so an array read there can be edited and sent back
        /// here.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetItemDataSources", ReplyAction = "*"), XmlSerializerFormat]
        SetItemDataSourcesResponse SetItemDataSources(SetItemDataSourcesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetItemDataSources", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetItemDataSources(SetItemDataSourcesRequest request, AsyncCallback callback, object asyncState);
        SetItemDataSourcesResponse EndSetItemDataSources(IAsyncResult result);
        /// <summary>
        /// Takes the Item path alone and returns its DataSource entries in DataSources, the member
        /// name that SetItemDataSources also uses.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetItemDataSources", ReplyAction = "*"), XmlSerializerFormat]
        GetItemDataSourcesResponse GetItemDataSources(GetItemDataSourcesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetItemDataSources", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetItemDataSources(GetItemDataSourcesRequest request, AsyncCallback callback, object asyncState);
        GetItemDataSourcesResponse EndGetItemDataSources(IAsyncResult result);
        /// <summary>
        /// Returns DataSourcePrompts, an array of DataSourcePrompt, for one Item path. The request
        /// has no header.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetItemDataSourcePrompts", ReplyAction = "*"), XmlSerializerFormat]
        GetItemDataSourcePromptsResponse GetItemDataSourcePrompts(GetItemDataSourcePromptsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetItemDataSourcePrompts", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetItemDataSourcePrompts(GetItemDataSourcePromptsRequest request, AsyncCallback callback, object asyncState);
        GetItemDataSourcePromptsResponse EndGetItemDataSourcePrompts(IAsyncResult result);
        /// <summary>
        /// The reply returns the new HistoryID at Order 0 and Warnings at Order 1. That HistoryID
        /// string is the kind of value GetReportParameters and DeleteReportHistorySnapshot take in
        /// their HistoryID members.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateReportHistorySnapshot", ReplyAction = "*"), XmlSerializerFormat]
        CreateReportHistorySnapshotResponse CreateReportHistorySnapshot(CreateReportHistorySnapshotRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateReportHistorySnapshot", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateReportHistorySnapshot(CreateReportHistorySnapshotRequest request, AsyncCallback callback, object asyncState);
        CreateReportHistorySnapshotResponse EndCreateReportHistorySnapshot(IAsyncResult result);
        /// <summary>
        /// EnableManualSnapshotCreation and KeepExecutionSnapshots are bools with no Specified
        /// flags, so both are always sent (false unless set). The ScheduleDefinitionOrReference
        /// Item follows at Order 3.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetReportHistoryOptions", ReplyAction = "*"), XmlSerializerFormat]
        SetReportHistoryOptionsResponse SetReportHistoryOptions(SetReportHistoryOptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetReportHistoryOptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetReportHistoryOptions(SetReportHistoryOptionsRequest request, AsyncCallback callback, object asyncState);
        SetReportHistoryOptionsResponse EndSetReportHistoryOptions(IAsyncResult result);
        /// <summary>
        /// Returns the same two bools and Item that SetReportHistoryOptions sends, at Orders 0 to
        /// 2, so values read here can be passed back unchanged.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetReportHistoryOptions", ReplyAction = "*"), XmlSerializerFormat]
        GetReportHistoryOptionsResponse GetReportHistoryOptions(GetReportHistoryOptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetReportHistoryOptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetReportHistoryOptions(GetReportHistoryOptionsRequest request, AsyncCallback callback, object asyncState);
        GetReportHistoryOptionsResponse EndGetReportHistoryOptions(IAsyncResult result);
        /// <summary>
        /// UseSystem and HistoryLimit are both value types and always sent. A request with
        /// UseSystem true therefore still carries a HistoryLimit element, 0 if the caller did not
        /// set one.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetReportHistoryLimit", ReplyAction = "*"), XmlSerializerFormat]
        SetReportHistoryLimitResponse SetReportHistoryLimit(SetReportHistoryLimitRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetReportHistoryLimit", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetReportHistoryLimit(SetReportHistoryLimitRequest request, AsyncCallback callback, object asyncState);
        SetReportHistoryLimitResponse EndSetReportHistoryLimit(IAsyncResult result);
        /// <summary>
        /// HistoryLimit, IsSystem and SystemLimit come back at Orders 0 to 2. Any of them absent
        /// from the reply reads as 0 or false, so an absent value cannot be told from an explicit
        /// zero or false.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetReportHistoryLimit", ReplyAction = "*"), XmlSerializerFormat]
        GetReportHistoryLimitResponse GetReportHistoryLimit(GetReportHistoryLimitRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetReportHistoryLimit", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetReportHistoryLimit(GetReportHistoryLimitRequest request, AsyncCallback callback, object asyncState);
        GetReportHistoryLimitResponse EndGetReportHistoryLimit(IAsyncResult result);
        /// <summary>
        /// Returns ReportHistory, an array of ReportHistorySnapshot, for one Report path, and sends
        /// no header.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListReportHistory", ReplyAction = "*"), XmlSerializerFormat]
        ListReportHistoryResponse ListReportHistory(ListReportHistoryRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListReportHistory", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListReportHistory(ListReportHistoryRequest request, AsyncCallback callback, object asyncState);
        ListReportHistoryResponse EndListReportHistory(IAsyncResult result);
        /// <summary>
        /// Report and HistoryID are both sent, at Orders 0 and 1, under a BatchHeader, and the
        /// reply body is empty.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/DeleteReportHistorySnapshot", ReplyAction = "*"), XmlSerializerFormat]
        DeleteReportHistorySnapshotResponse DeleteReportHistorySnapshot(DeleteReportHistorySnapshotRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/DeleteReportHistorySnapshot", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginDeleteReportHistorySnapshot(DeleteReportHistorySnapshotRequest request, AsyncCallback callback, object asyncState);
        DeleteReportHistorySnapshotResponse EndDeleteReportHistorySnapshot(IAsyncResult result);
        /// <summary>
        /// Folder, BooleanOperator and Conditions go at Orders 0 to 2. The reply array is named
        /// Items rather than CatalogItems as in ListChildren, although both hold CatalogItem
        /// elements.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/FindItems", ReplyAction = "*"), XmlSerializerFormat]
        FindItemsResponse FindItems(FindItemsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/FindItems", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginFindItems(FindItemsRequest request, AsyncCallback callback, object asyncState);
        FindItemsResponse EndFindItems(IAsyncResult result);
        /// <summary>
        /// Returns the new ScheduleID. The other schedule calls below identify a schedule by a
        /// ScheduleID body string, not by Name.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateSchedule", ReplyAction = "*"), XmlSerializerFormat]
        CreateScheduleResponse CreateSchedule(CreateScheduleRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateSchedule", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateSchedule(CreateScheduleRequest request, AsyncCallback callback, object asyncState);
        CreateScheduleResponse EndCreateSchedule(IAsyncResult result);
        /// <summary>
        /// ScheduleID is the only body member, sent under a BatchHeader, and the reply carries only
        /// ServerInfoHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/DeleteSchedule", ReplyAction = "*"), XmlSerializerFormat]
        DeleteScheduleResponse DeleteSchedule(DeleteScheduleRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/DeleteSchedule", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginDeleteSchedule(DeleteScheduleRequest request, AsyncCallback callback, object asyncState);
        DeleteScheduleResponse EndDeleteSchedule(IAsyncResult result);
        /// <summary>
        /// Name at Order 0 precedes ScheduleID at Order 1, with ScheduleDefinition at Order 2. This
        /// is the only schedule request that sends both a name and an ID.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetScheduleProperties", ReplyAction = "*"), XmlSerializerFormat]
        SetSchedulePropertiesResponse SetScheduleProperties(SetSchedulePropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetScheduleProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetScheduleProperties(SetSchedulePropertiesRequest request, AsyncCallback callback, object asyncState);
        SetSchedulePropertiesResponse EndSetScheduleProperties(IAsyncResult result);
        /// <summary>
        /// Returns one Schedule object for the ScheduleID; ListSchedules returns items of the same
        /// type in an array.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetScheduleProperties", ReplyAction = "*"), XmlSerializerFormat]
        GetSchedulePropertiesResponse GetScheduleProperties(GetSchedulePropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetScheduleProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetScheduleProperties(GetSchedulePropertiesRequest request, AsyncCallback callback, object asyncState);
        GetSchedulePropertiesResponse EndGetScheduleProperties(IAsyncResult result);
        /// <summary>
        /// The reply array is named Reports and holds CatalogItem entries, a third element name for
        /// a CatalogItem array after CatalogItems and Items.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListScheduledReports", ReplyAction = "*"), XmlSerializerFormat]
        ListScheduledReportsResponse ListScheduledReports(ListScheduledReportsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListScheduledReports", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListScheduledReports(ListScheduledReportsRequest request, AsyncCallback callback, object asyncState);
        ListScheduledReportsResponse EndListScheduledReports(IAsyncResult result);
        /// <summary>
        /// The request wrapper is empty, and the reply's Schedules element holds one Schedule child
        /// per schedule.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListSchedules", ReplyAction = "*"), XmlSerializerFormat]
        ListSchedulesResponse ListSchedules(ListSchedulesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListSchedules", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListSchedules(ListSchedulesRequest request, AsyncCallback callback, object asyncState);
        ListSchedulesResponse EndListSchedules(IAsyncResult result);
        /// <summary>
        /// PauseSchedule and ResumeSchedule share one shape, a BatchHeader plus ScheduleID, so only
        /// the Action and wrapper names separate them.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/PauseSchedule", ReplyAction = "*"), XmlSerializerFormat]
        PauseScheduleResponse PauseSchedule(PauseScheduleRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/PauseSchedule", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginPauseSchedule(PauseScheduleRequest request, AsyncCallback callback, object asyncState);
        PauseScheduleResponse EndPauseSchedule(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/ResumeSchedule", ReplyAction = "*"), XmlSerializerFormat]
        ResumeScheduleResponse ResumeSchedule(ResumeScheduleRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ResumeSchedule", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginResumeSchedule(ResumeScheduleRequest request, AsyncCallback callback, object asyncState);
        ResumeScheduleResponse EndResumeSchedule(IAsyncResult result);
        /// <summary>
        /// Report, ExtensionSettings, Description, EventType, MatchData and Parameters go at Orders
        /// 0 to 5. Parameters is a ParameterValue array, the type GetReportParameters takes in
        /// Values, and the new SubscriptionID comes back in the reply.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateSubscription", ReplyAction = "*"), XmlSerializerFormat]
        CreateSubscriptionResponse CreateSubscription(CreateSubscriptionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateSubscription", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateSubscription(CreateSubscriptionRequest request, AsyncCallback callback, object asyncState);
        CreateSubscriptionResponse EndCreateSubscription(IAsyncResult result);
        /// <summary>
        /// DataRetrievalPlan takes Order 2, pushing Description, EventType and MatchData one place
        /// later than in CreateSubscription, and Parameters becomes a
        /// ParameterValueOrFieldReference array. The reply still returns the ID in a member named
        /// SubscriptionID.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateDataDrivenSubscription", ReplyAction = "*"), XmlSerializerFormat]
        CreateDataDrivenSubscriptionResponse CreateDataDrivenSubscription(CreateDataDrivenSubscriptionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateDataDrivenSubscription", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateDataDrivenSubscription(CreateDataDrivenSubscriptionRequest request, AsyncCallback callback, object asyncState);
        CreateDataDrivenSubscriptionResponse EndCreateDataDrivenSubscription(IAsyncResult result);
        /// <summary>
        /// Starts with SubscriptionID where CreateSubscription starts with Report; the remaining
        /// five members match that request in name, type and order.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        SetSubscriptionPropertiesResponse SetSubscriptionProperties(SetSubscriptionPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetSubscriptionProperties(SetSubscriptionPropertiesRequest request, AsyncCallback callback, object asyncState);
        SetSubscriptionPropertiesResponse EndSetSubscriptionProperties(IAsyncResult result);
        /// <summary>
        /// Identifies the subscription by DataDrivenSubscriptionID, an element name distinct from
        /// SubscriptionID, even though CreateDataDrivenSubscription returns its ID in a member
        /// named SubscriptionID. The other members follow CreateDataDrivenSubscription's order.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetDataDrivenSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        SetDataDrivenSubscriptionPropertiesResponse SetDataDrivenSubscriptionProperties(SetDataDrivenSubscriptionPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetDataDrivenSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetDataDrivenSubscriptionProperties(SetDataDrivenSubscriptionPropertiesRequest request, AsyncCallback callback, object asyncState);
        SetDataDrivenSubscriptionPropertiesResponse EndSetDataDrivenSubscriptionProperties(IAsyncResult result);
        /// <summary>
        /// The reply carries eight body members, Owner through Parameters, plus ServerInfoHeader.
        /// Active is an ActiveState object, while Status is a plain string.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        GetSubscriptionPropertiesResponse GetSubscriptionProperties(GetSubscriptionPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetSubscriptionProperties(GetSubscriptionPropertiesRequest request, AsyncCallback callback, object asyncState);
        GetSubscriptionPropertiesResponse EndGetSubscriptionProperties(IAsyncResult result);
        /// <summary>
        /// Nine body members come back: DataRetrievalPlan at Order 2 moves every later member down
        /// one place compared with GetSubscriptionProperties, and Parameters is a
        /// ParameterValueOrFieldReference array.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetDataDrivenSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        GetDataDrivenSubscriptionPropertiesResponse GetDataDrivenSubscriptionProperties(GetDataDrivenSubscriptionPropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetDataDrivenSubscriptionProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetDataDrivenSubscriptionProperties(GetDataDrivenSubscriptionPropertiesRequest request, AsyncCallback callback, object asyncState);
        GetDataDrivenSubscriptionPropertiesResponse EndGetDataDrivenSubscriptionProperties(IAsyncResult result);
        /// <summary>
        /// SubscriptionID is sent alone under a BatchHeader; the contract has no separate delete
        /// operation taking a DataDrivenSubscriptionID.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/DeleteSubscription", ReplyAction = "*"), XmlSerializerFormat]
        DeleteSubscriptionResponse DeleteSubscription(DeleteSubscriptionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/DeleteSubscription", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginDeleteSubscription(DeleteSubscriptionRequest request, AsyncCallback callback, object asyncState);
        DeleteSubscriptionResponse EndDeleteSubscription(IAsyncResult result);
        /// <summary>
        /// Sends one DataSource object (not a path string or an array) plus a DataSetDefinition
        /// named DataSet. The reply returns a DataSetDefinition under a different name,
        /// DataSettings, followed by Changed and ParameterNames.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/PrepareQuery", ReplyAction = "*"), XmlSerializerFormat]
        PrepareQueryResponse PrepareQuery(PrepareQueryRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/PrepareQuery", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginPrepareQuery(PrepareQueryRequest request, AsyncCallback callback, object asyncState);
        PrepareQueryResponse EndPrepareQuery(IAsyncResult result);
        /// <summary>
        /// Extension is a plain name string; the reply lists ExtensionParameter items in
        /// ExtensionParameters.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetExtensionSettings", ReplyAction = "*"), XmlSerializerFormat]
        GetExtensionSettingsResponse GetExtensionSettings(GetExtensionSettingsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetExtensionSettings", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetExtensionSettings(GetExtensionSettingsRequest request, AsyncCallback callback, object asyncState);
        GetExtensionSettingsResponse EndGetExtensionSettings(IAsyncResult result);
        /// <summary>
        /// ParameterValues is a ParameterValueOrFieldReference array. Problems come back as
        /// ExtensionParameter items in ParameterErrors, the same item type GetExtensionSettings
        /// returns.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ValidateExtensionSettings", ReplyAction = "*"), XmlSerializerFormat]
        ValidateExtensionSettingsResponse ValidateExtensionSettings(ValidateExtensionSettingsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ValidateExtensionSettings", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginValidateExtensionSettings(ValidateExtensionSettingsRequest request, AsyncCallback callback, object asyncState);
        ValidateExtensionSettingsResponse EndValidateExtensionSettings(IAsyncResult result);
        /// <summary>
        /// Report and Owner are both strings at Orders 0 and 1; the reply array SubscriptionItems
        /// holds Subscription items.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListSubscriptions", ReplyAction = "*"), XmlSerializerFormat]
        ListSubscriptionsResponse ListSubscriptions(ListSubscriptionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListSubscriptions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListSubscriptions(ListSubscriptionsRequest request, AsyncCallback callback, object asyncState);
        ListSubscriptionsResponse EndListSubscriptions(IAsyncResult result);
        /// <summary>
        /// Takes a DataSource path string and returns the same SubscriptionItems shape as
        /// ListSubscriptions.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListSubscriptionsUsingDataSource", ReplyAction = "*"), XmlSerializerFormat]
        ListSubscriptionsUsingDataSourceResponse ListSubscriptionsUsingDataSource(ListSubscriptionsUsingDataSourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListSubscriptionsUsingDataSource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListSubscriptionsUsingDataSource(ListSubscriptionsUsingDataSourceRequest request, AsyncCallback callback, object asyncState);
        ListSubscriptionsUsingDataSourceResponse EndListSubscriptionsUsingDataSource(IAsyncResult result);
        /// <summary>
        /// ExtensionType is always sent. Left unset it is Delivery, the member with value 0, so a
        /// caller who wants All has to set it explicitly.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListExtensions", ReplyAction = "*"), XmlSerializerFormat]
        ListExtensionsResponse ListExtensions(ListExtensionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListExtensions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListExtensions(ListExtensionsRequest request, AsyncCallback callback, object asyncState);
        ListExtensionsResponse EndListExtensions(IAsyncResult result);
        /// <summary>
        /// The request wrapper is empty, and the reply's Events array holds Event items.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListEvents", ReplyAction = "*"), XmlSerializerFormat]
        ListEventsResponse ListEvents(ListEventsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListEvents", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListEvents(ListEventsRequest request, AsyncCallback callback, object asyncState);
        ListEventsResponse EndListEvents(IAsyncResult result);
        /// <summary>
        /// EventType and EventData are strings at Orders 0 and 1, sent under a BatchHeader, and the
        /// reply has no body.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/FireEvent", ReplyAction = "*"), XmlSerializerFormat]
        FireEventResponse FireEvent(FireEventRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/FireEvent", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginFireEvent(FireEventRequest request, AsyncCallback callback, object asyncState);
        FireEventResponse EndFireEvent(IAsyncResult result);
        /// <summary>
        /// Takes a SecurityScopeEnum and returns Task items. ListRoles below has the same request
        /// member, name and type, but returns Role items.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListTasks", ReplyAction = "*"), XmlSerializerFormat]
        ListTasksResponse ListTasks(ListTasksRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListTasks", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListTasks(ListTasksRequest request, AsyncCallback callback, object asyncState);
        ListTasksResponse EndListTasks(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/ListRoles", ReplyAction = "*"), XmlSerializerFormat]
        ListRolesResponse ListRoles(ListRolesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListRoles", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListRoles(ListRolesRequest request, AsyncCallback callback, object asyncState);
        ListRolesResponse EndListRoles(IAsyncResult result);
        /// <summary>
        /// Name, Description and Tasks go at Orders 0 to 2. SetRoleProperties sends the same three
        /// in the same order, while GetRoleProperties returns Tasks before Description.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateRole", ReplyAction = "*"), XmlSerializerFormat]
        CreateRoleResponse CreateRole(CreateRoleRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateRole", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateRole(CreateRoleRequest request, AsyncCallback callback, object asyncState);
        CreateRoleResponse EndCreateRole(IAsyncResult result);
        /// <summary>
        /// The role Name is sent alone under a BatchHeader, and the reply body is empty.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/DeleteRole", ReplyAction = "*"), XmlSerializerFormat]
        DeleteRoleResponse DeleteRole(DeleteRoleRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/DeleteRole", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginDeleteRole(DeleteRoleRequest request, AsyncCallback callback, object asyncState);
        DeleteRoleResponse EndDeleteRole(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/GetRoleProperties", ReplyAction = "*"), XmlSerializerFormat]
        GetRolePropertiesResponse GetRoleProperties(GetRolePropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetRoleProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetRoleProperties(GetRolePropertiesRequest request, AsyncCallback callback, object asyncState);
        GetRolePropertiesResponse EndGetRoleProperties(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/SetRoleProperties", ReplyAction = "*"), XmlSerializerFormat]
        SetRolePropertiesResponse SetRoleProperties(SetRolePropertiesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetRoleProperties", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetRoleProperties(SetRolePropertiesRequest request, AsyncCallback callback, object asyncState);
        SetRolePropertiesResponse EndSetRoleProperties(IAsyncResult result);
        /// <summary>
        /// The request wrapper is empty. GetPolicies below adds an Item path to the request and
        /// also returns InheritParent.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetSystemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        GetSystemPoliciesResponse GetSystemPolicies(GetSystemPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetSystemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetSystemPolicies(GetSystemPoliciesRequest request, AsyncCallback callback, object asyncState);
        GetSystemPoliciesResponse EndGetSystemPolicies(IAsyncResult result);
        /// <summary>
        /// Sends a Policy array under a BatchHeader with no item path, in contrast to SetPolicies,
        /// which sends Item first.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetSystemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        SetSystemPoliciesResponse SetSystemPolicies(SetSystemPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetSystemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetSystemPolicies(SetSystemPoliciesRequest request, AsyncCallback callback, object asyncState);
        SetSystemPoliciesResponse EndSetSystemPolicies(IAsyncResult result);
        /// <summary>
        /// Returns Policies and an InheritParent bool; a reply without InheritParent reads as
        /// false.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetPolicies", ReplyAction = "*"), XmlSerializerFormat]
        GetPoliciesResponse GetPolicies(GetPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetPolicies(GetPoliciesRequest request, AsyncCallback callback, object asyncState);
        GetPoliciesResponse EndGetPolicies(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/SetPolicies", ReplyAction = "*"), XmlSerializerFormat]
        SetPoliciesResponse SetPolicies(SetPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetPolicies(SetPoliciesRequest request, AsyncCallback callback, object asyncState);
        SetPoliciesResponse EndSetPolicies(IAsyncResult result);
        /// <summary>
        /// Item is sent alone under a BatchHeader, and the reply body is empty.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/InheritParentSecurity", ReplyAction = "*"), XmlSerializerFormat]
        InheritParentSecurityResponse InheritParentSecurity(InheritParentSecurityRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/InheritParentSecurity", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginInheritParentSecurity(InheritParentSecurityRequest request, AsyncCallback callback, object asyncState);
        InheritParentSecurityResponse EndInheritParentSecurity(IAsyncResult result);
        /// <summary>
        /// Returns Permissions as a string array, read from a series of string child elements. The
        /// request is an empty wrapper.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetSystemPermissions", ReplyAction = "*"), XmlSerializerFormat]
        GetSystemPermissionsResponse GetSystemPermissions(GetSystemPermissionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetSystemPermissions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetSystemPermissions(GetSystemPermissionsRequest request, AsyncCallback callback, object asyncState);
        GetSystemPermissionsResponse EndGetSystemPermissions(IAsyncResult result);
        /// <summary>
        /// Same reply shape as GetSystemPermissions, with an Item path added to the request.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetPermissions", ReplyAction = "*"), XmlSerializerFormat]
        GetPermissionsResponse GetPermissions(GetPermissionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetPermissions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetPermissions(GetPermissionsRequest request, AsyncCallback callback, object asyncState);
        GetPermissionsResponse EndGetPermissions(IAsyncResult result);
        /// <summary>
        /// The three body members keep lower-case names, userName, password and authority. Element
        /// names are case-sensitive, so renaming the fields to the capitalised style used elsewhere
        /// would change the elements sent.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LogonUser", ReplyAction = "*"), XmlSerializerFormat]
        LogonUserResponse LogonUser(LogonUserRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LogonUser", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLogonUser(LogonUserRequest request, AsyncCallback callback, object asyncState);
        LogonUserResponse EndLogonUser(IAsyncResult result);
        /// <summary>
        /// Request and reply bodies are both empty, so the only outcome a caller sees is a normal
        /// return or an exception.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/Logoff", ReplyAction = "*"), XmlSerializerFormat]
        LogoffResponse Logoff(LogoffRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/Logoff", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLogoff(LogoffRequest request, AsyncCallback callback, object asyncState);
        LogoffResponse EndLogoff(IAsyncResult result);
        /// <summary>
        /// Model, Parent, the Definition bytes and Properties go at Orders 0 to 3. There is no
        /// Overwrite member, unlike CreateReport, and Warnings come back in the reply.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/CreateModel", ReplyAction = "*"), XmlSerializerFormat]
        CreateModelResponse CreateModel(CreateModelRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/CreateModel", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginCreateModel(CreateModelRequest request, AsyncCallback callback, object asyncState);
        CreateModelResponse EndCreateModel(IAsyncResult result);
        /// <summary>
        /// For one Model path, the reply's Definition is decoded from base64 into a byte array.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetModelDefinition", ReplyAction = "*"), XmlSerializerFormat]
        GetModelDefinitionResponse GetModelDefinition(GetModelDefinitionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetModelDefinition", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetModelDefinition(GetModelDefinitionRequest request, AsyncCallback callback, object asyncState);
        GetModelDefinitionResponse EndGetModelDefinition(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/SetModelDefinition", ReplyAction = "*"), XmlSerializerFormat]
        SetModelDefinitionResponse SetModelDefinition(SetModelDefinitionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetModelDefinition", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetModelDefinition(SetModelDefinitionRequest request, AsyncCallback callback, object asyncState);
        SetModelDefinitionResponse EndSetModelDefinition(IAsyncResult result);
        /// <summary>
        /// Returns ModelCatalogItem entries in ModelCatalogItems for one Model path.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListModelPerspectives", ReplyAction = "*"), XmlSerializerFormat]
        ListModelPerspectivesResponse ListModelPerspectives(ListModelPerspectivesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListModelPerspectives", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListModelPerspectives(ListModelPerspectivesRequest request, AsyncCallback callback, object asyncState);
        ListModelPerspectivesResponse EndListModelPerspectives(IAsyncResult result);
        /// <summary>
        /// Model and Perspective are both strings, and the reply gives Definition bytes in the same
        /// form as GetModelDefinition.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetUserModel", ReplyAction = "*"), XmlSerializerFormat]
        GetUserModelResponse GetUserModel(GetUserModelRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetUserModel", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetUserModel(GetUserModelRequest request, AsyncCallback callback, object asyncState);
        GetUserModelResponse EndGetUserModel(IAsyncResult result);
        /// <summary>
        /// Model, ModelItemID and the always-sent Recursive bool go at Orders 0 to 2, and the reply
        /// returns ModelItem entries.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListModelItemChildren", ReplyAction = "*"), XmlSerializerFormat]
        ListModelItemChildrenResponse ListModelItemChildren(ListModelItemChildrenRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListModelItemChildren", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListModelItemChildren(ListModelItemChildrenRequest request, AsyncCallback callback, object asyncState);
        ListModelItemChildrenResponse EndListModelItemChildren(IAsyncResult result);
        /// <summary>
        /// Model and ModelItemID together address one item inside a model; the reply is a string
        /// array of Permissions, as in GetPermissions.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetModelItemPermissions", ReplyAction = "*"), XmlSerializerFormat]
        GetModelItemPermissionsResponse GetModelItemPermissions(GetModelItemPermissionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetModelItemPermissions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetModelItemPermissions(GetModelItemPermissionsRequest request, AsyncCallback callback, object asyncState);
        GetModelItemPermissionsResponse EndGetModelItemPermissions(IAsyncResult result);
        /// <summary>
        /// Returns Policies and InheritParent like GetPolicies, but the item is addressed by Model
        /// and ModelItemID instead of a single path.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetModelItemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        GetModelItemPoliciesResponse GetModelItemPolicies(GetModelItemPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetModelItemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetModelItemPolicies(GetModelItemPoliciesRequest request, AsyncCallback callback, object asyncState);
        GetModelItemPoliciesResponse EndGetModelItemPolicies(IAsyncResult result);
        /// <summary>
        /// Sends Model, ModelItemID and Policies at Orders 0 to 2 under a BatchHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetModelItemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        SetModelItemPoliciesResponse SetModelItemPolicies(SetModelItemPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetModelItemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetModelItemPolicies(SetModelItemPoliciesRequest request, AsyncCallback callback, object asyncState);
        SetModelItemPoliciesResponse EndSetModelItemPolicies(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/InheritModelItemParentSecurity", ReplyAction = "*"), XmlSerializerFormat]
        InheritModelItemParentSecurityResponse InheritModelItemParentSecurity(InheritModelItemParentSecurityRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/InheritModelItemParentSecurity", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginInheritModelItemParentSecurity(InheritModelItemParentSecurityRequest request, AsyncCallback callback, object asyncState);
        InheritModelItemParentSecurityResponse EndInheritModelItemParentSecurity(IAsyncResult result);
        /// <summary>
        /// Takes the Model path only, with no ModelItemID, under a BatchHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/RemoveAllModelItemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        RemoveAllModelItemPoliciesResponse RemoveAllModelItemPolicies(RemoveAllModelItemPoliciesRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/RemoveAllModelItemPolicies", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginRemoveAllModelItemPolicies(RemoveAllModelItemPoliciesRequest request, AsyncCallback callback, object asyncState);
        RemoveAllModelItemPoliciesResponse EndRemoveAllModelItemPolicies(IAsyncResult result);
        /// <summary>
        /// Reports is a ModelDrillthroughReport array at Order 2, the same element name and type
        /// that ListModelDrillthroughReports returns.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetModelDrillthroughReports", ReplyAction = "*"), XmlSerializerFormat]
        SetModelDrillthroughReportsResponse SetModelDrillthroughReports(SetModelDrillthroughReportsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetModelDrillthroughReports", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetModelDrillthroughReports(SetModelDrillthroughReportsRequest request, AsyncCallback callback, object asyncState);
        SetModelDrillthroughReportsResponse EndSetModelDrillthroughReports(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/ListModelDrillthroughReports", ReplyAction = "*"), XmlSerializerFormat]
        ListModelDrillthroughReportsResponse ListModelDrillthroughReports(ListModelDrillthroughReportsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListModelDrillthroughReports", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListModelDrillthroughReports(ListModelDrillthroughReportsRequest request, AsyncCallback callback, object asyncState);
        ListModelDrillthroughReportsResponse EndListModelDrillthroughReports(IAsyncResult result);
        /// <summary>
        /// The DataSource path comes first, then Model, Parent and Properties; Warnings come back
        /// as with CreateModel.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GenerateModel", ReplyAction = "*"), XmlSerializerFormat]
        GenerateModelResponse GenerateModel(GenerateModelRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GenerateModel", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGenerateModel(GenerateModelRequest request, AsyncCallback callback, object asyncState);
        /// <summary>
        /// EndGenerateModel returns the reply with its Warnings or rethrows the call's failure.
        /// Called before the operation completes, it blocks until it does.
        /// </summary>
        GenerateModelResponse EndGenerateModel(IAsyncResult result);
        /// <summary>
        /// Sends only the Model path under a BatchHeader and returns Warnings.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/RegenerateModel", ReplyAction = "*"), XmlSerializerFormat]
        RegenerateModelResponse RegenerateModel(RegenerateModelRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/RegenerateModel", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginRegenerateModel(RegenerateModelRequest request, AsyncCallback callback, object asyncState);
        RegenerateModelResponse EndRegenerateModel(IAsyncResult result);
    }

    /// <summary>
    /// Combines the contract with IClientChannel, so
    /// ChannelFactory&lt;ReportingService2005SoapChannel&gt;.CreateChannel yields one object that
    /// can call the operations and can also be opened, closed, aborted or disposed as a channel,
    /// with no cast to IClientChannel.
    /// </summary>
    public interface ReportingService2005SoapChannel : ReportingService2005Soap, IClientChannel { }

    /// <summary>
    /// Holds the service namespace as a const because attribute arguments must be compile-time
    /// constants. Expressions such as Soap.Ns + "/FlushCache" are folded by the compiler into
    /// single strings for the attributes above.
    /// </summary>
    static class Soap {
        /// <summary>
        /// The value has no trailing slash because each Action adds "/" plus the operation name
        /// itself, so a trailing slash would give a double slash in every action. Wrapper and
        /// XmlType namespaces use the value as it is and must match the service's namespace
        /// character for character.
        /// </summary>
        internal const string Ns = "http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices";
    }

    /// <summary>
    /// With IsWrapped true and no members, the body is still one element, ListSecureMethods in
    /// Soap.Ns, with no children, so the SOAP body is never left empty.
    /// </summary>
    [MessageContract(WrapperName = "ListSecureMethods", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSecureMethodsRequest {
    }

    /// <summary>
    /// Response wrappers are named after the operation plus Response. WCF expects that element in
    /// Soap.Ns when reading the reply body, and a reply wrapped under another name or namespace
    /// fails to deserialize.
    /// </summary>
    [MessageContract(WrapperName = "ListSecureMethodsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSecureMethodsResponse {
        /// <summary>
        /// XmlSerializer writes the items of a string array as child elements named string, so this
        /// result is read from a ListSecureMethodsResult element holding a series of string
        /// children.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string[] ListSecureMethodsResult;
        /// <summary>
        /// MessageHeader places this value in the SOAP Header section rather than the body, as the
        /// element ServerInfoHeader in Soap.Ns. A reply without that header leaves the field null,
        /// and XmlSerializer skips any child elements that ServerInfoHeader has no member for.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateBatch", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateBatchRequest {
    }

    [MessageContract(WrapperName = "CreateBatchResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateBatchResponse {
        /// <summary>
        /// BatchID is read as plain text; a reply without the element leaves the field null.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string BatchID;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CancelBatch", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CancelBatchRequest {
        /// <summary>
        /// BatchHeader is a header, not a body member, so it has no Order and is written to the
        /// SOAP Header as an element named BatchHeader in Soap.Ns.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
    }

    [MessageContract(WrapperName = "CancelBatchResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CancelBatchResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ExecuteBatch", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ExecuteBatchRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
    }

    [MessageContract(WrapperName = "ExecuteBatchResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ExecuteBatchResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetSystemProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSystemPropertiesRequest {
        /// <summary>
        /// Each Property in the array becomes one Property child of the Properties element.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "GetSystemPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSystemPropertiesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Property[] Values;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetSystemProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSystemPropertiesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "SetSystemPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSystemPropertiesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "DeleteItem", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteItemRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        /// <summary>
        /// Item is the only body member, so its Order of 0 simply makes it the first child of the
        /// DeleteItem wrapper.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "DeleteItemResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteItemResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "MoveItem", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class MoveItemRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
        /// <summary>
        /// Order 1 places Target as the second child, after Item.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Target;
    }

    [MessageContract(WrapperName = "MoveItemResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class MoveItemResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListChildren", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListChildrenRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
        /// <summary>
        /// A bool body member is written as the text true or false, so leaving it unset produces a
        /// Recursive element containing false, not an omitted element.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool Recursive;
    }

    [MessageContract(WrapperName = "ListChildrenResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListChildrenResponse {
        /// <summary>
        /// Items are read as CatalogItem elements. XmlSerializer takes that name from the class
        /// because its XmlType sets only the namespace.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public CatalogItem[] CatalogItems;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListDependentItems", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListDependentItemsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "ListDependentItemsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListDependentItemsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public CatalogItem[] CatalogItems;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetPropertiesRequest {
        /// <summary>
        /// ItemNamespaceHeader travels in the SOAP Header. It is one of three header types used in
        /// these messages, and GetPropertiesRequest is the only message that carries it.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public ItemNamespaceHeader ItemNamespaceHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "GetPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetPropertiesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Property[] Values;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetPropertiesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "SetPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetPropertiesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetItemType", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetItemTypeRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "GetItemTypeResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetItemTypeResponse {
        /// <summary>
        /// The enum is written and read by member name, so Type = ItemTypeEnum.Report travels as
        /// the text Report, not the number 2.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ItemTypeEnum Type;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateFolder", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateFolderRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Folder;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Parent;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "CreateFolderResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateFolderResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateReport", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateReportRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Parent;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool Overwrite;
        /// <summary>
        /// XmlSerializer base64-encodes byte[] members: 6 bytes become 8 characters with no
        /// padding, and 7 bytes become 12 characters ending in two padding signs.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public byte[] Definition;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "CreateReportResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateReportResponse {
        /// <summary>
        /// Warnings is read into a Warning array; a reply with no Warnings element leaves it null.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetReportDefinition", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportDefinitionRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "GetReportDefinitionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportDefinitionResponse {
        /// <summary>
        /// Definition arrives base64-encoded and is decoded into bytes before the caller sees it.
        /// 4,000 characters decode to at most 3,000 bytes, fewer when the text ends in padding.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Definition;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetReportDefinition", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportDefinitionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public byte[] Definition;
    }

    [MessageContract(WrapperName = "SetReportDefinitionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportDefinitionResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateResource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateResourceRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Resource;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Parent;
        /// <summary>
        /// Overwrite is a plain bool, so it is always written and cannot be left out of the
        /// request.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool Overwrite;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public byte[] Contents;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public string MimeType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "CreateResourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateResourceResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetResourceContents", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetResourceContentsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Resource;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public byte[] Contents;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string MimeType;
    }

    [MessageContract(WrapperName = "SetResourceContentsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetResourceContentsResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetResourceContents", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetResourceContentsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Resource;
    }

    [MessageContract(WrapperName = "GetResourceContentsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetResourceContentsResponse {
        /// <summary>
        /// Contents and MimeType arrive as sibling elements, at Orders 0 and 1, inside the response
        /// wrapper.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Contents;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string MimeType;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetReportParameters", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportParametersRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        /// <summary>
        /// HistoryID follows Report at Order 1 as a plain string.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string HistoryID;
        /// <summary>
        /// ForRendering, at Order 2, is a value type and so is always sent.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool ForRendering;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public ParameterValue[] Values;
        /// <summary>
        /// Credentials, at Order 4, is a DataSourceCredentials array, with each item written as a
        /// DataSourceCredentials element.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public DataSourceCredentials[] Credentials;
    }

    [MessageContract(WrapperName = "GetReportParametersResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportParametersResponse {
        /// <summary>
        /// Each ReportParameter in the reply is read through that class's Specified pattern, so a
        /// flag stays false for any element the reply omits.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ReportParameter[] Parameters;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetReportParameters", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportParametersRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        /// <summary>
        /// Parameters reuses the ReportParameter type from the GetReportParameters reply, so the
        /// same Specified flags decide which elements go out here.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ReportParameter[] Parameters;
    }

    [MessageContract(WrapperName = "SetReportParametersResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportParametersResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateLinkedReport", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateLinkedReportRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Parent;
        /// <summary>
        /// Link is a string at Order 2, between Parent and Properties.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string Link;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "CreateLinkedReportResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateLinkedReportResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetReportLink", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportLinkRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "GetReportLinkResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportLinkResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Link;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetReportLink", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportLinkRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Link;
    }

    [MessageContract(WrapperName = "SetReportLinkResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportLinkResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetRenderResource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetRenderResourceRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Format;
        /// <summary>
        /// DeviceInfo is a string member, so XmlSerializer escapes characters such as less-than and
        /// ampersand in it.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string DeviceInfo;
    }

    [MessageContract(WrapperName = "GetRenderResourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetRenderResourceResponse {
        /// <summary>
        /// Result is decoded from base64 into bytes, and MimeType at Order 1 labels them.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Result;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string MimeType;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetExecutionOptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionOptionsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        /// <summary>
        /// ExecutionSetting, at Order 1, is an enum written by member name; Item at Order 2 is a
        /// ScheduleDefinitionOrReference written as nested elements.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExecutionSettingEnum ExecutionSetting;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public ScheduleDefinitionOrReference Item;
    }

    [MessageContract(WrapperName = "SetExecutionOptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionOptionsResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetExecutionOptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExecutionOptionsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "GetExecutionOptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExecutionOptionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionSettingEnum ExecutionSetting;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ScheduleDefinitionOrReference Item;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetCacheOptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetCacheOptionsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        /// <summary>
        /// CacheReport, a bool at Order 1, is written even when it is false.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool CacheReport;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public ExpirationDefinition Item;
    }

    [MessageContract(WrapperName = "SetCacheOptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetCacheOptionsResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetCacheOptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetCacheOptionsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "GetCacheOptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetCacheOptionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public bool CacheReport;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExpirationDefinition Item;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "UpdateReportExecutionSnapshot", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class UpdateReportExecutionSnapshotRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "UpdateReportExecutionSnapshotResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class UpdateReportExecutionSnapshotResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "FlushCache", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FlushCacheRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "FlushCacheResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FlushCacheResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListJobs", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListJobsRequest {
    }

    [MessageContract(WrapperName = "ListJobsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListJobsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Job[] Jobs;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CancelJob", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CancelJobRequest {
        /// <summary>
        /// JobID is the only body member, and this request carries no header at all.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string JobID;
    }

    [MessageContract(WrapperName = "CancelJobResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CancelJobResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public bool CancelJobResult;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateDataSource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateDataSourceRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Parent;
        /// <summary>
        /// Overwrite sits at Order 2, between Parent and Definition, the same position it has in
        /// CreateReportRequest and CreateResourceRequest.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool Overwrite;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public DataSourceDefinition Definition;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "CreateDataSourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateDataSourceResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetDataSourceContents", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetDataSourceContentsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
    }

    [MessageContract(WrapperName = "GetDataSourceContentsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetDataSourceContentsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSourceDefinition Definition;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetDataSourceContents", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetDataSourceContentsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public DataSourceDefinition Definition;
    }

    [MessageContract(WrapperName = "SetDataSourceContentsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetDataSourceContentsResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "EnableDataSource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class EnableDataSourceRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
    }

    [MessageContract(WrapperName = "EnableDataSourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class EnableDataSourceResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "DisableDataSource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DisableDataSourceRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
    }

    [MessageContract(WrapperName = "DisableDataSourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DisableDataSourceResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetItemDataSources", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetItemDataSourcesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
        /// <summary>
        /// DataSources is written as one DataSources element holding one DataSource child per array
        /// item.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public DataSource[] DataSources;
    }

    [MessageContract(WrapperName = "SetItemDataSourcesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetItemDataSourcesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetItemDataSources", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetItemDataSourcesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "GetItemDataSourcesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetItemDataSourcesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSource[] DataSources;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetItemDataSourcePrompts", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetItemDataSourcePromptsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "GetItemDataSourcePromptsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetItemDataSourcePromptsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSourcePrompt[] DataSourcePrompts;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateReportHistorySnapshot", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateReportHistorySnapshotRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "CreateReportHistorySnapshotResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateReportHistorySnapshotResponse {
        /// <summary>
        /// HistoryID is a plain string at Order 0, ahead of Warnings.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string HistoryID;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetReportHistoryOptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportHistoryOptionsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        /// <summary>
        /// Both bools here are always serialized, false unless set, because neither has a Specified
        /// flag that would let it be omitted.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool EnableManualSnapshotCreation;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool KeepExecutionSnapshots;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public ScheduleDefinitionOrReference Item;
    }

    [MessageContract(WrapperName = "SetReportHistoryOptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportHistoryOptionsResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetReportHistoryOptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportHistoryOptionsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "GetReportHistoryOptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportHistoryOptionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public bool EnableManualSnapshotCreation;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool KeepExecutionSnapshots;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public ScheduleDefinitionOrReference Item;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetReportHistoryLimit", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportHistoryLimitRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool UseSystem;
        /// <summary>
        /// HistoryLimit is written as decimal text, so 25 goes out as the element text 25; the
        /// field can carry any value from int.MinValue to int.MaxValue.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public int HistoryLimit;
    }

    [MessageContract(WrapperName = "SetReportHistoryLimitResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetReportHistoryLimitResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetReportHistoryLimit", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportHistoryLimitRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "GetReportHistoryLimitResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetReportHistoryLimitResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int HistoryLimit;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool IsSystem;
        /// <summary>
        /// SystemLimit, at Order 2, is parsed from decimal text; text outside the int range makes
        /// reading the reply fail.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public int SystemLimit;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListReportHistory", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListReportHistoryRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
    }

    [MessageContract(WrapperName = "ListReportHistoryResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListReportHistoryResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ReportHistorySnapshot[] ReportHistory;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "DeleteReportHistorySnapshot", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteReportHistorySnapshotRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string HistoryID;
    }

    [MessageContract(WrapperName = "DeleteReportHistorySnapshotResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteReportHistorySnapshotResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "FindItems", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FindItemsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Folder;
        /// <summary>
        /// BooleanOperator, at Order 1, is an enum written by member name, like the other enums in
        /// these messages.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public BooleanOperatorEnum BooleanOperator;
        /// <summary>
        /// Conditions is an array of SearchCondition, with each item written as a SearchCondition
        /// child element.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public SearchCondition[] Conditions;
    }

    [MessageContract(WrapperName = "FindItemsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FindItemsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public CatalogItem[] Items;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateSchedule", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateScheduleRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Name;
        /// <summary>
        /// ScheduleDefinition is both the member name and the type name, so the element is named
        /// ScheduleDefinition either way.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ScheduleDefinition ScheduleDefinition;
    }

    [MessageContract(WrapperName = "CreateScheduleResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateScheduleResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ScheduleID;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "DeleteSchedule", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteScheduleRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ScheduleID;
    }

    [MessageContract(WrapperName = "DeleteScheduleResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteScheduleResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetScheduleProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSchedulePropertiesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Name;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ScheduleID;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public ScheduleDefinition ScheduleDefinition;
    }

    [MessageContract(WrapperName = "SetSchedulePropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSchedulePropertiesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetScheduleProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSchedulePropertiesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ScheduleID;
    }

    [MessageContract(WrapperName = "GetSchedulePropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSchedulePropertiesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Schedule Schedule;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListScheduledReports", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListScheduledReportsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ScheduleID;
    }

    [MessageContract(WrapperName = "ListScheduledReportsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListScheduledReportsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public CatalogItem[] Reports;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListSchedules", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSchedulesRequest {
    }

    [MessageContract(WrapperName = "ListSchedulesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSchedulesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Schedule[] Schedules;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "PauseSchedule", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class PauseScheduleRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ScheduleID;
    }

    [MessageContract(WrapperName = "PauseScheduleResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class PauseScheduleResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ResumeSchedule", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ResumeScheduleRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ScheduleID;
    }

    [MessageContract(WrapperName = "ResumeScheduleResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ResumeScheduleResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateSubscription", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateSubscriptionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        /// <summary>
        /// ExtensionSettings, at Order 1, has the same name as its type, so the element is named
        /// ExtensionSettings.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExtensionSettings ExtensionSettings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string Description;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string EventType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public string MatchData;
        /// <summary>
        /// Parameters at Order 5 is a ParameterValue array; each item writes its Name, Value and
        /// Label elements and leaves out any that are null.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public ParameterValue[] Parameters;
    }

    [MessageContract(WrapperName = "CreateSubscriptionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateSubscriptionResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SubscriptionID;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateDataDrivenSubscription", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateDataDrivenSubscriptionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExtensionSettings ExtensionSettings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public DataRetrievalPlan DataRetrievalPlan;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string Description;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public string EventType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public string MatchData;
        /// <summary>
        /// ParameterValueOrFieldReference does not derive from ParameterValue, so a ParameterValue
        /// array cannot be assigned here; the compiler rejects it.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 6)] public ParameterValueOrFieldReference[] Parameters;
    }

    [MessageContract(WrapperName = "CreateDataDrivenSubscriptionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateDataDrivenSubscriptionResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SubscriptionID;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetSubscriptionProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSubscriptionPropertiesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SubscriptionID;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExtensionSettings ExtensionSettings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string Description;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string EventType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public string MatchData;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public ParameterValue[] Parameters;
    }

    [MessageContract(WrapperName = "SetSubscriptionPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSubscriptionPropertiesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetDataDrivenSubscriptionProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetDataDrivenSubscriptionPropertiesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataDrivenSubscriptionID;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExtensionSettings ExtensionSettings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public DataRetrievalPlan DataRetrievalPlan;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string Description;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public string EventType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public string MatchData;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 6)] public ParameterValueOrFieldReference[] Parameters;
    }

    [MessageContract(WrapperName = "SetDataDrivenSubscriptionPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetDataDrivenSubscriptionPropertiesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetSubscriptionProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSubscriptionPropertiesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SubscriptionID;
    }

    [MessageContract(WrapperName = "GetSubscriptionPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSubscriptionPropertiesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Owner;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExtensionSettings ExtensionSettings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string Description;
        /// <summary>
        /// Active is an ActiveState object read from nested elements, not a bool.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public ActiveState Active;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public string Status;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public string EventType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 6)] public string MatchData;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 7)] public ParameterValue[] Parameters;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetDataDrivenSubscriptionProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetDataDrivenSubscriptionPropertiesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataDrivenSubscriptionID;
    }

    [MessageContract(WrapperName = "GetDataDrivenSubscriptionPropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetDataDrivenSubscriptionPropertiesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Owner;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ExtensionSettings ExtensionSettings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public DataRetrievalPlan DataRetrievalPlan;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string Description;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public ActiveState Active;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public string Status;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 6)] public string EventType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 7)] public string MatchData;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 8)] public ParameterValueOrFieldReference[] Parameters;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "DeleteSubscription", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteSubscriptionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SubscriptionID;
    }

    [MessageContract(WrapperName = "DeleteSubscriptionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteSubscriptionResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "PrepareQuery", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class PrepareQueryRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        /// <summary>
        /// DataSource here is a single DataSource object at Order 0, with the element name matching
        /// the type name.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSource DataSource;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public DataSetDefinition DataSet;
    }

    [MessageContract(WrapperName = "PrepareQueryResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class PrepareQueryResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSetDefinition DataSettings;
        /// <summary>
        /// Changed is a bool that reads as false when the reply omits it.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool Changed;
        /// <summary>
        /// ParameterNames is read from a series of string child elements into a string array.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string[] ParameterNames;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetExtensionSettings", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExtensionSettingsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Extension;
    }

    [MessageContract(WrapperName = "GetExtensionSettingsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExtensionSettingsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExtensionParameter[] ExtensionParameters;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ValidateExtensionSettings", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ValidateExtensionSettingsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Extension;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public ParameterValueOrFieldReference[] ParameterValues;
    }

    [MessageContract(WrapperName = "ValidateExtensionSettingsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ValidateExtensionSettingsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExtensionParameter[] ParameterErrors;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListSubscriptions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSubscriptionsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Owner;
    }

    [MessageContract(WrapperName = "ListSubscriptionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSubscriptionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Subscription[] SubscriptionItems;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListSubscriptionsUsingDataSource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSubscriptionsUsingDataSourceRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
    }

    [MessageContract(WrapperName = "ListSubscriptionsUsingDataSourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSubscriptionsUsingDataSourceResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Subscription[] SubscriptionItems;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListExtensions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListExtensionsRequest {
        /// <summary>
        /// The enum goes out by name: ExtensionType = ExtensionTypeEnum.Render writes the text
        /// Render, not 1.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExtensionTypeEnum ExtensionType;
    }

    [MessageContract(WrapperName = "ListExtensionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListExtensionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Extension[] Extensions;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListEvents", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListEventsRequest {
    }

    [MessageContract(WrapperName = "ListEventsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListEventsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Event[] Events;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "FireEvent", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FireEventRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string EventType;
        /// <summary>
        /// EventData follows EventType at Order 1 and, like any string member, is sent as escaped
        /// text.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string EventData;
    }

    [MessageContract(WrapperName = "FireEventResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FireEventResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListTasks", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListTasksRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public SecurityScopeEnum SecurityScope;
    }

    [MessageContract(WrapperName = "ListTasksResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListTasksResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Task[] Tasks;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListRoles", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListRolesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public SecurityScopeEnum SecurityScope;
    }

    [MessageContract(WrapperName = "ListRolesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListRolesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Role[] Roles;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateRole", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateRoleRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Name;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Description;
        /// <summary>
        /// Tasks is a Task array at Order 2, after Name and Description.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public Task[] Tasks;
    }

    [MessageContract(WrapperName = "CreateRoleResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateRoleResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "DeleteRole", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteRoleRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Name;
    }

    [MessageContract(WrapperName = "DeleteRoleResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class DeleteRoleResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetRoleProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetRolePropertiesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Name;
    }

    [MessageContract(WrapperName = "GetRolePropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetRolePropertiesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Task[] Tasks;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Description;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetRoleProperties", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetRolePropertiesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Name;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Description;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public Task[] Tasks;
    }

    [MessageContract(WrapperName = "SetRolePropertiesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetRolePropertiesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetSystemPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSystemPoliciesRequest {
    }

    [MessageContract(WrapperName = "GetSystemPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSystemPoliciesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Policy[] Policies;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetSystemPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSystemPoliciesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Policy[] Policies;
    }

    [MessageContract(WrapperName = "SetSystemPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetSystemPoliciesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetPoliciesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "GetPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetPoliciesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Policy[] Policies;
        /// <summary>
        /// InheritParent is read as a bool at Order 1, after the Policies array.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool InheritParent;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetPoliciesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public Policy[] Policies;
    }

    [MessageContract(WrapperName = "SetPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetPoliciesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "InheritParentSecurity", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class InheritParentSecurityRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "InheritParentSecurityResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class InheritParentSecurityResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetSystemPermissions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSystemPermissionsRequest {
    }

    [MessageContract(WrapperName = "GetSystemPermissionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetSystemPermissionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string[] Permissions;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetPermissions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetPermissionsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Item;
    }

    [MessageContract(WrapperName = "GetPermissionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetPermissionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string[] Permissions;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "LogonUser", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogonUserRequest {
        /// <summary>
        /// userName keeps its lower-case first letter because the member name is the element name;
        /// renaming it to UserName would change the XML sent.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string userName;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string password;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string authority;
    }

    [MessageContract(WrapperName = "LogonUserResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogonUserResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "Logoff", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogoffRequest {
    }

    [MessageContract(WrapperName = "LogoffResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogoffResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "CreateModel", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateModelRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Parent;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public byte[] Definition;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "CreateModelResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class CreateModelResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetModelDefinition", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetModelDefinitionRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
    }

    [MessageContract(WrapperName = "GetModelDefinitionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetModelDefinitionResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Definition;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetModelDefinition", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetModelDefinitionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public byte[] Definition;
    }

    [MessageContract(WrapperName = "SetModelDefinitionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetModelDefinitionResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListModelPerspectives", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListModelPerspectivesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
    }

    [MessageContract(WrapperName = "ListModelPerspectivesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListModelPerspectivesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ModelCatalogItem[] ModelCatalogItems;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetUserModel", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetUserModelRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        /// <summary>
        /// Perspective follows Model at Order 1, and both are plain strings.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Perspective;
    }

    [MessageContract(WrapperName = "GetUserModelResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetUserModelResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Definition;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListModelItemChildren", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListModelItemChildrenRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
        /// <summary>
        /// Recursive is always sent, like the Recursive flag in ListChildrenRequest.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool Recursive;
    }

    [MessageContract(WrapperName = "ListModelItemChildrenResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListModelItemChildrenResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ModelItem[] ModelItems;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetModelItemPermissions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetModelItemPermissionsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
    }

    [MessageContract(WrapperName = "GetModelItemPermissionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetModelItemPermissionsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string[] Permissions;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetModelItemPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetModelItemPoliciesRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
    }

    [MessageContract(WrapperName = "GetModelItemPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetModelItemPoliciesResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Policy[] Policies;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public bool InheritParent;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetModelItemPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetModelItemPoliciesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public Policy[] Policies;
    }

    [MessageContract(WrapperName = "SetModelItemPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetModelItemPoliciesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "InheritModelItemParentSecurity", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class InheritModelItemParentSecurityRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
    }

    [MessageContract(WrapperName = "InheritModelItemParentSecurityResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class InheritModelItemParentSecurityResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "RemoveAllModelItemPolicies", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RemoveAllModelItemPoliciesRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
    }

    [MessageContract(WrapperName = "RemoveAllModelItemPoliciesResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RemoveAllModelItemPoliciesResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetModelDrillthroughReports", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetModelDrillthroughReportsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
        /// <summary>
        /// Reports is a ModelDrillthroughReport array; the same member name and type appear in
        /// ListModelDrillthroughReportsResponse.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public ModelDrillthroughReport[] Reports;
    }

    [MessageContract(WrapperName = "SetModelDrillthroughReportsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetModelDrillthroughReportsResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListModelDrillthroughReports", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListModelDrillthroughReportsRequest {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ModelItemID;
    }

    [MessageContract(WrapperName = "ListModelDrillthroughReportsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListModelDrillthroughReportsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ModelDrillthroughReport[] Reports;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GenerateModel", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GenerateModelRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        /// <summary>
        /// DataSource here is typed string, so the element holds text, while PrepareQueryRequest's
        /// member of the same name is a DataSource object; the member type, not its name, decides
        /// the XML.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DataSource;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Model;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string Parent;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public Property[] Properties;
    }

    [MessageContract(WrapperName = "GenerateModelResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GenerateModelResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "RegenerateModel", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RegenerateModelRequest {
        [MessageHeader(Namespace = Soap.Ns)] public BatchHeader BatchHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Model;
    }

    [MessageContract(WrapperName = "RegenerateModelResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RegenerateModelResponse {
        /// <summary>
        /// Warnings in this last reply is read like the others: into a Warning array, left null
        /// when the element is absent.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Warning[] Warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// Each CompletedEventArgs class in this group derives from AsyncCompletedEventArgs and passes
    /// exception, cancelled and userState to the base constructor. The base class exposes them as
    /// Error, Cancelled and UserState, and a non-null Error marks the call as failed.
    /// </summary>
    public class ListSecureMethodsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListSecureMethodsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateBatchCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateBatchCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CancelBatchCompletedEventArgs : AsyncCompletedEventArgs {
        public CancelBatchCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ExecuteBatchCompletedEventArgs : AsyncCompletedEventArgs {
        public ExecuteBatchCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetSystemPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetSystemPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetSystemPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetSystemPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class DeleteItemCompletedEventArgs : AsyncCompletedEventArgs {
        public DeleteItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class MoveItemCompletedEventArgs : AsyncCompletedEventArgs {
        public MoveItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    /// <summary>
    /// UserState is the object the caller supplied when starting the call, which lets one handler
    /// tell apart several ListChildren calls in flight at the same time.
    /// </summary>
    public class ListChildrenCompletedEventArgs : AsyncCompletedEventArgs {
        public ListChildrenCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListDependentItemsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListDependentItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetItemTypeCompletedEventArgs : AsyncCompletedEventArgs {
        public GetItemTypeCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateFolderCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateFolderCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateReportCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateReportCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetReportDefinitionCompletedEventArgs : AsyncCompletedEventArgs {
        public GetReportDefinitionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetReportDefinitionCompletedEventArgs : AsyncCompletedEventArgs {
        public SetReportDefinitionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateResourceCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateResourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetResourceContentsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetResourceContentsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetResourceContentsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetResourceContentsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    /// <summary>
    /// Error and Cancelled come from separate constructor arguments, so each is reported exactly as
    /// passed; Cancelled is true only when the cancelled argument was true.
    /// </summary>
    public class GetReportParametersCompletedEventArgs : AsyncCompletedEventArgs {
        public GetReportParametersCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetReportParametersCompletedEventArgs : AsyncCompletedEventArgs {
        public SetReportParametersCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateLinkedReportCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateLinkedReportCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetReportLinkCompletedEventArgs : AsyncCompletedEventArgs {
        public GetReportLinkCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetReportLinkCompletedEventArgs : AsyncCompletedEventArgs {
        public SetReportLinkCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetRenderResourceCompletedEventArgs : AsyncCompletedEventArgs {
        public GetRenderResourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetExecutionOptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetExecutionOptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetExecutionOptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetExecutionOptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetCacheOptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetCacheOptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetCacheOptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetCacheOptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class UpdateReportExecutionSnapshotCompletedEventArgs : AsyncCompletedEventArgs {
        public UpdateReportExecutionSnapshotCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class FlushCacheCompletedEventArgs : AsyncCompletedEventArgs {
        public FlushCacheCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListJobsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListJobsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CancelJobCompletedEventArgs : AsyncCompletedEventArgs {
        public CancelJobCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateDataSourceCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateDataSourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetDataSourceContentsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetDataSourceContentsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetDataSourceContentsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetDataSourceContentsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class EnableDataSourceCompletedEventArgs : AsyncCompletedEventArgs {
        public EnableDataSourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class DisableDataSourceCompletedEventArgs : AsyncCompletedEventArgs {
        public DisableDataSourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetItemDataSourcesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetItemDataSourcesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetItemDataSourcesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetItemDataSourcesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetItemDataSourcePromptsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetItemDataSourcePromptsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateReportHistorySnapshotCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateReportHistorySnapshotCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetReportHistoryOptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetReportHistoryOptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetReportHistoryOptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetReportHistoryOptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetReportHistoryLimitCompletedEventArgs : AsyncCompletedEventArgs {
        public SetReportHistoryLimitCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetReportHistoryLimitCompletedEventArgs : AsyncCompletedEventArgs {
        public GetReportHistoryLimitCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListReportHistoryCompletedEventArgs : AsyncCompletedEventArgs {
        public ListReportHistoryCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class DeleteReportHistorySnapshotCompletedEventArgs : AsyncCompletedEventArgs {
        public DeleteReportHistorySnapshotCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class FindItemsCompletedEventArgs : AsyncCompletedEventArgs {
        public FindItemsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateScheduleCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateScheduleCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class DeleteScheduleCompletedEventArgs : AsyncCompletedEventArgs {
        public DeleteScheduleCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetSchedulePropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetSchedulePropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetSchedulePropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetSchedulePropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListScheduledReportsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListScheduledReportsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListSchedulesCompletedEventArgs : AsyncCompletedEventArgs {
        public ListSchedulesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class PauseScheduleCompletedEventArgs : AsyncCompletedEventArgs {
        public PauseScheduleCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ResumeScheduleCompletedEventArgs : AsyncCompletedEventArgs {
        public ResumeScheduleCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateSubscriptionCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateSubscriptionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateDataDrivenSubscriptionCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateDataDrivenSubscriptionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetSubscriptionPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetSubscriptionPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetDataDrivenSubscriptionPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetDataDrivenSubscriptionPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetSubscriptionPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetSubscriptionPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetDataDrivenSubscriptionPropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetDataDrivenSubscriptionPropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class DeleteSubscriptionCompletedEventArgs : AsyncCompletedEventArgs {
        public DeleteSubscriptionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class PrepareQueryCompletedEventArgs : AsyncCompletedEventArgs {
        public PrepareQueryCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetExtensionSettingsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetExtensionSettingsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ValidateExtensionSettingsCompletedEventArgs : AsyncCompletedEventArgs {
        public ValidateExtensionSettingsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListSubscriptionsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListSubscriptionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListSubscriptionsUsingDataSourceCompletedEventArgs : AsyncCompletedEventArgs {
        public ListSubscriptionsUsingDataSourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListExtensionsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListExtensionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListEventsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListEventsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class FireEventCompletedEventArgs : AsyncCompletedEventArgs {
        public FireEventCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListTasksCompletedEventArgs : AsyncCompletedEventArgs {
        public ListTasksCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListRolesCompletedEventArgs : AsyncCompletedEventArgs {
        public ListRolesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateRoleCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateRoleCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class DeleteRoleCompletedEventArgs : AsyncCompletedEventArgs {
        public DeleteRoleCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetRolePropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetRolePropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetRolePropertiesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetRolePropertiesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetSystemPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetSystemPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetSystemPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetSystemPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class InheritParentSecurityCompletedEventArgs : AsyncCompletedEventArgs {
        public InheritParentSecurityCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetSystemPermissionsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetSystemPermissionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetPermissionsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetPermissionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    /// <summary>
    /// userState reaches the base class unchanged, so the object reported when a logon call
    /// finishes is the same reference given when it started.
    /// </summary>
    public class LogonUserCompletedEventArgs : AsyncCompletedEventArgs {
        public LogonUserCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LogoffCompletedEventArgs : AsyncCompletedEventArgs {
        public LogoffCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class CreateModelCompletedEventArgs : AsyncCompletedEventArgs {
        public CreateModelCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetModelDefinitionCompletedEventArgs : AsyncCompletedEventArgs {
        public GetModelDefinitionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetModelDefinitionCompletedEventArgs : AsyncCompletedEventArgs {
        public SetModelDefinitionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListModelPerspectivesCompletedEventArgs : AsyncCompletedEventArgs {
        public ListModelPerspectivesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetUserModelCompletedEventArgs : AsyncCompletedEventArgs {
        public GetUserModelCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListModelItemChildrenCompletedEventArgs : AsyncCompletedEventArgs {
        public ListModelItemChildrenCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetModelItemPermissionsCompletedEventArgs : AsyncCompletedEventArgs {
        public GetModelItemPermissionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetModelItemPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public GetModelItemPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetModelItemPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public SetModelItemPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class InheritModelItemParentSecurityCompletedEventArgs : AsyncCompletedEventArgs {
        public InheritModelItemParentSecurityCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class RemoveAllModelItemPoliciesCompletedEventArgs : AsyncCompletedEventArgs {
        public RemoveAllModelItemPoliciesCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetModelDrillthroughReportsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetModelDrillthroughReportsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListModelDrillthroughReportsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListModelDrillthroughReportsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GenerateModelCompletedEventArgs : AsyncCompletedEventArgs {
        public GenerateModelCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    /// <summary>
    /// Like the other completion classes, this one adds no members of its own to
    /// AsyncCompletedEventArgs; the outcome is read through the inherited properties.
    /// </summary>
    public class RegenerateModelCompletedEventArgs : AsyncCompletedEventArgs {
        public RegenerateModelCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    /// <summary>
    /// XmlType sets only the namespace, so the class name doubles as the XML type name and array
    /// items are read as CatalogItem elements in Soap.Ns. Renaming the class changes that name
    /// unless a TypeName is given.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public class CatalogItem {
        /// <summary>
        /// Name and Path are strings, and XmlSerializer leaves out a null string instead of writing
        /// an empty element.
        /// </summary>
        public string Name;
        public string Path;
        /// <summary>
        /// Type has no Specified flag, so a CatalogItem read without a Type element keeps Unknown,
        /// the member with value 0.
        /// </summary>
        public ItemTypeEnum Type;
    }

    /// <summary>
    /// Values are numbered from 0 in declaration order (Unknown = 0 to Model = 6), but
    /// XmlSerializer writes member names. Reordering changes the numbers and the default without
    /// changing the XML, and a new name from the server can only be read once a matching member is
    /// added.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public enum ItemTypeEnum { Unknown, Folder, Report, Resource, LinkedReport, DataSource, Model }

    /// <summary>
    /// Uses the XxxSpecified pattern: for each bool field named after a value-typed field plus
    /// Specified, XmlSerializer writes that field only when the flag is true, and sets the flag to
    /// true when it reads the element.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public class ReportParameter {
        public string Name;
        public ParameterTypeEnum Type;
        /// <summary>
        /// XmlIgnore keeps the flag itself out of the XML while XmlSerializer still honours it. A
        /// reply containing a Type element with Integer leaves Type = Integer and TypeSpecified =
        /// true; one without it leaves Type = Boolean and TypeSpecified = false.
        /// </summary>
        [XmlIgnore] public bool TypeSpecified;
        /// <summary>
        /// Nullable, like AllowBlank and MultiValue, is a bool whose false value is sent only when
        /// its Specified flag is set.
        /// </summary>
        public bool Nullable;
        [XmlIgnore] public bool NullableSpecified;
        public bool AllowBlank;
        [XmlIgnore] public bool AllowBlankSpecified;
        public bool MultiValue;
        [XmlIgnore] public bool MultiValueSpecified;
        public bool QueryParameter;
        [XmlIgnore] public bool QueryParameterSpecified;
        /// <summary>
        /// Prompt has no Specified flag: as a string it is left out when null and reads as null
        /// when absent.
        /// </summary>
        public string Prompt;
        public bool PromptUser;
        [XmlIgnore] public bool PromptUserSpecified;
        /// <summary>
        /// XmlArrayItem renames each item, so Dependencies = { "A", "B" } is written as a
        /// Dependencies element with two Dependency children instead of the default string
        /// children.
        /// </summary>
        [XmlArrayItem("Dependency")] public string[] Dependencies;
        public bool ValidValuesQueryBased;
        [XmlIgnore] public bool ValidValuesQueryBasedSpecified;
        /// <summary>
        /// With no XmlArrayItem, items take the type name, so each entry is a ValidValue child
        /// element.
        /// </summary>
        public ValidValue[] ValidValues;
        public bool DefaultValuesQueryBased;
        [XmlIgnore] public bool DefaultValuesQueryBasedSpecified;
        /// <summary>
        /// DefaultValues items are named Value, giving a DefaultValues element with one Value child
        /// per string.
        /// </summary>
        [XmlArrayItem("Value")] public string[] DefaultValues;
        /// <summary>
        /// State defaults to HasValidValue, the 0 member, so StateSpecified is what shows whether
        /// the reply reported a state at all.
        /// </summary>
        public ParameterStateEnum State;
        [XmlIgnore] public bool StateSpecified;
        /// <summary>
        /// ErrorMessage is a string with no Specified flag and is present in the XML only when it
        /// is not null.
        /// </summary>
        public string ErrorMessage;
    }

    /// <summary>
    /// Label and Value are both strings and are read independently, so either can be null in a
    /// reply that omits it.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public class ValidValue {
        public string Label;
        public string Value;
    }

    /// <summary>
    /// Name, Value and Label are all plain strings, and a null one is left out of the element
    /// written for this entry.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public class ParameterValue {
        public string Name;
        public string Value;
        public string Label;
    }

    /// <summary>
    /// Declaration order sets the numbers Boolean = 0 through String = 4. Boolean, as 0, is what a
    /// ReportParameter holds when TypeSpecified is false.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public enum ParameterTypeEnum { Boolean, DateTime, Integer, Float, String }

    /// <summary>
    /// HasValidValue is 0 and the default. XmlSerializer reads and writes the member names
    /// themselves, so they must match the reply's text exactly, case included.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public enum ParameterStateEnum { HasValidValue, MissingValidValue, HasOutstandingDependencies, DynamicValuesUnavailable }

    /// <summary>
    /// Delivery = 0 is the value an unset ListExtensionsRequest.ExtensionType sends.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public enum ExtensionTypeEnum { Delivery, Render, Data, All }
    [XmlType(Namespace = Soap.Ns)] public class ActiveState { }
    /// <summary>
    /// BatchHeader carries both XmlType and DataContract in Soap.Ns, so either serializer places it
    /// in the service namespace. In these messages it appears only as a MessageHeader on requests.
    /// </summary>
    [XmlType(Namespace = Soap.Ns), DataContract(Namespace = Soap.Ns)] public class BatchHeader { }
    [XmlType(Namespace = Soap.Ns)] public enum BooleanOperatorEnum { }
    [XmlType(Namespace = Soap.Ns)] public class DataRetrievalPlan { }
    [XmlType(Namespace = Soap.Ns)] public class DataSetDefinition { }
    /// <summary>
    /// DataSource is both this class's name and a member name in several requests. Where the member
    /// is typed string, as in CreateDataSourceRequest, the element holds a path; where it is typed
    /// DataSource, as in PrepareQueryRequest, it holds this object.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)] public class DataSource { }
    [XmlType(Namespace = Soap.Ns)] public class DataSourceCredentials { }
    [XmlType(Namespace = Soap.Ns)] public class DataSourceDefinition { }
    [XmlType(Namespace = Soap.Ns)] public class DataSourcePrompt { }
    [XmlType(Namespace = Soap.Ns)] public class Event { }
    [XmlType(Namespace = Soap.Ns)] public enum ExecutionSettingEnum { }
    [XmlType(Namespace = Soap.Ns)] public class ExpirationDefinition { }
    [XmlType(Namespace = Soap.Ns)] public class Extension { }
    [XmlType(Namespace = Soap.Ns)] public class ExtensionParameter { }
    [XmlType(Namespace = Soap.Ns)] public class ExtensionSettings { }
    /// <summary>
    /// ItemNamespaceHeader is attached as a header to GetPropertiesRequest and to no other message
    /// here.
    /// </summary>
    [XmlType(Namespace = Soap.Ns), DataContract(Namespace = Soap.Ns)] public class ItemNamespaceHeader { }
    [XmlType(Namespace = Soap.Ns)] public class Job { }
    [XmlType(Namespace = Soap.Ns)] public class ModelCatalogItem { }
    [XmlType(Namespace = Soap.Ns)] public class ModelDrillthroughReport { }
    [XmlType(Namespace = Soap.Ns)] public class ModelItem { }
    [XmlType(Namespace = Soap.Ns)] public class ParameterValueOrFieldReference { }
    /// <summary>
    /// Policy is the item type of the Policies arrays used by the system, item and model-item
    /// policy operations.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)] public class Policy { }
    [XmlType(Namespace = Soap.Ns)] public class Property { }
    [XmlType(Namespace = Soap.Ns)] public class ReportHistorySnapshot { }
    [XmlType(Namespace = Soap.Ns)] public class Role { }
    [XmlType(Namespace = Soap.Ns)] public class Schedule { }
    [XmlType(Namespace = Soap.Ns)] public class ScheduleDefinition { }
    [XmlType(Namespace = Soap.Ns)] public class ScheduleDefinitionOrReference { }
    [XmlType(Namespace = Soap.Ns)] public class SearchCondition { }
    [XmlType(Namespace = Soap.Ns)] public enum SecurityScopeEnum { }
    /// <summary>
    /// ServerInfoHeader is the header that every response type here declares, read from the SOAP
    /// Header of the reply.
    /// </summary>
    [XmlType(Namespace = Soap.Ns), DataContract(Namespace = Soap.Ns)] public class ServerInfoHeader { }
    [XmlType(Namespace = Soap.Ns)] public class Subscription { }
    /// <summary>
    /// Task here means this namespace's own class, not System.Threading.Tasks.Task; that namespace
    /// is not imported, so the short name resolves to this type.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)] public class Task { }
    /// <summary>
    /// Warning is the item type of the Warnings arrays returned by CreateReport,
    /// SetReportDefinition, CreateReportHistorySnapshot, CreateModel, SetModelDefinition,
    /// GenerateModel and RegenerateModel.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)] public class Warning { }
}
