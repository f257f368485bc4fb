// Service, message and data contracts of the report server's ReportExecution2005 SOAP service, written from how
// ReportExecutionServiceSoapClient and C1Ssrs call them (the generated proxy held only the client class).
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.ServiceModel;
using System.Xml.Serialization;

namespace C1.Win.ImportServices.ReportExecution4 {
    /// <summary>
    /// Declares the contract a WCF channel factory turns into calls; every operation carries
    /// XmlSerializerFormat, so request and reply messages and the types inside them are written and
    /// read by XmlSerializer, and their XmlType, XmlArrayItem and XmlIgnore attributes decide the
    /// wire form rather than DataContract rules.
    /// </summary>
    [ServiceContract(Namespace = Soap.Ns)]
    public interface ReportExecutionServiceSoap {
        /// <summary>
        /// Action is Soap.Ns followed by a slash and the operation name, and it is sent as the
        /// action of each request; ReplyAction "*" lets the channel accept the reply whatever
        /// action the server puts on it.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ListSecureMethods", ReplyAction = "*"), XmlSerializerFormat]
        ListSecureMethodsResponse ListSecureMethods(ListSecureMethodsRequest request);
        /// <summary>
        /// The Begin method takes the request plus a callback and a state object and returns the
        /// IAsyncResult that must later be handed to the matching End method to get the reply.
        /// </summary>
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListSecureMethods", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListSecureMethods(ListSecureMethodsRequest request, AsyncCallback callback, object asyncState);
        /// <summary>
        /// End methods carry no attribute of their own: WCF pairs each one with its Begin method by
        /// name, and the End call returns the same response type as the synchronous method.
        /// </summary>
        ListSecureMethodsResponse EndListSecureMethods(IAsyncResult result);
        /// <summary>
        /// LoadReport is one of the operations whose request has no ExecutionHeader while its reply
        /// has one, so this is where the shapes hand a caller the execution ID that later requests
        /// send back in their ExecutionHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LoadReport", ReplyAction = "*"), XmlSerializerFormat]
        LoadReportResponse LoadReport(LoadReportRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LoadReport", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLoadReport(LoadReportRequest request, AsyncCallback callback, object asyncState);
        LoadReportResponse EndLoadReport(IAsyncResult result);
        /// <summary>
        /// LoadReport2 keeps exactly the request shape of LoadReport; only the reply changes,
        /// carrying ExecutionInfo2 in its executionInfo body member.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LoadReport2", ReplyAction = "*"), XmlSerializerFormat]
        LoadReport2Response LoadReport2(LoadReport2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LoadReport2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLoadReport2(LoadReport2Request request, AsyncCallback callback, object asyncState);
        LoadReport2Response EndLoadReport2(IAsyncResult result);
        /// <summary>
        /// LoadReportDefinition sends a report definition as bytes in place of a path and history
        /// ID, and its reply adds a warnings array next to the execution info and the
        /// ExecutionHeader.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LoadReportDefinition", ReplyAction = "*"), XmlSerializerFormat]
        LoadReportDefinitionResponse LoadReportDefinition(LoadReportDefinitionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LoadReportDefinition", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLoadReportDefinition(LoadReportDefinitionRequest request, AsyncCallback callback, object asyncState);
        LoadReportDefinitionResponse EndLoadReportDefinition(IAsyncResult result);
        /// <summary>
        /// The 2 variant sends the same request and differs only in returning ExecutionInfo2.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LoadReportDefinition2", ReplyAction = "*"), XmlSerializerFormat]
        LoadReportDefinition2Response LoadReportDefinition2(LoadReportDefinition2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LoadReportDefinition2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLoadReportDefinition2(LoadReportDefinition2Request request, AsyncCallback callback, object asyncState);
        LoadReportDefinition2Response EndLoadReportDefinition2(IAsyncResult result);
        /// <summary>
        /// From here on most requests carry an ExecutionHeader whose ExecutionID names the
        /// execution the call applies to; SetExecutionCredentials adds an array of data source
        /// credentials in the body.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetExecutionCredentials", ReplyAction = "*"), XmlSerializerFormat]
        SetExecutionCredentialsResponse SetExecutionCredentials(SetExecutionCredentialsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetExecutionCredentials", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetExecutionCredentials(SetExecutionCredentialsRequest request, AsyncCallback callback, object asyncState);
        SetExecutionCredentialsResponse EndSetExecutionCredentials(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/SetExecutionCredentials2", ReplyAction = "*"), XmlSerializerFormat]
        SetExecutionCredentials2Response SetExecutionCredentials2(SetExecutionCredentials2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetExecutionCredentials2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetExecutionCredentials2(SetExecutionCredentials2Request request, AsyncCallback callback, object asyncState);
        SetExecutionCredentials2Response EndSetExecutionCredentials2(IAsyncResult result);
        /// <summary>
        /// SetExecutionParameters sends the values as ParameterValue items followed by a language
        /// string and replies with ExecutionInfo, whose Parameters array can be read back after the
        /// values are applied.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/SetExecutionParameters", ReplyAction = "*"), XmlSerializerFormat]
        SetExecutionParametersResponse SetExecutionParameters(SetExecutionParametersRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetExecutionParameters", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetExecutionParameters(SetExecutionParametersRequest request, AsyncCallback callback, object asyncState);
        SetExecutionParametersResponse EndSetExecutionParameters(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/SetExecutionParameters2", ReplyAction = "*"), XmlSerializerFormat]
        SetExecutionParameters2Response SetExecutionParameters2(SetExecutionParameters2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/SetExecutionParameters2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSetExecutionParameters2(SetExecutionParameters2Request request, AsyncCallback callback, object asyncState);
        SetExecutionParameters2Response EndSetExecutionParameters2(IAsyncResult result);
        /// <summary>
        /// ResetExecution sends headers only, so its wrapper element is written with no children,
        /// and the reply returns execution info.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ResetExecution", ReplyAction = "*"), XmlSerializerFormat]
        ResetExecutionResponse ResetExecution(ResetExecutionRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ResetExecution", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginResetExecution(ResetExecutionRequest request, AsyncCallback callback, object asyncState);
        ResetExecutionResponse EndResetExecution(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/ResetExecution2", ReplyAction = "*"), XmlSerializerFormat]
        ResetExecution2Response ResetExecution2(ResetExecution2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ResetExecution2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginResetExecution2(ResetExecution2Request request, AsyncCallback callback, object asyncState);
        ResetExecution2Response EndResetExecution2(IAsyncResult result);
        /// <summary>
        /// Render takes a format name and a device-info string and returns the output bytes
        /// together with extension, MIME type, encoding, warnings and stream IDs as separate body
        /// members of one reply.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/Render", ReplyAction = "*"), XmlSerializerFormat]
        RenderResponse Render(RenderRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/Render", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginRender(RenderRequest request, AsyncCallback callback, object asyncState);
        RenderResponse EndRender(IAsyncResult result);
        /// <summary>
        /// Render2 appends PaginationMode after DeviceInfo in the request; its reply has the same
        /// members in the same order as Render's.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/Render2", ReplyAction = "*"), XmlSerializerFormat]
        Render2Response Render2(Render2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/Render2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginRender2(Render2Request request, AsyncCallback callback, object asyncState);
        Render2Response EndRender2(IAsyncResult result);
        /// <summary>
        /// RenderStream asks for one further stream by ID, with the body order Format, StreamID,
        /// DeviceInfo.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/RenderStream", ReplyAction = "*"), XmlSerializerFormat]
        RenderStreamResponse RenderStream(RenderStreamRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/RenderStream", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginRenderStream(RenderStreamRequest request, AsyncCallback callback, object asyncState);
        RenderStreamResponse EndRenderStream(IAsyncResult result);
        /// <summary>
        /// GetExecutionInfo sends only the two headers and gets execution info back; the 2 variant
        /// below returns ExecutionInfo2.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetExecutionInfo", ReplyAction = "*"), XmlSerializerFormat]
        GetExecutionInfoResponse GetExecutionInfo(GetExecutionInfoRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetExecutionInfo", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetExecutionInfo(GetExecutionInfoRequest request, AsyncCallback callback, object asyncState);
        GetExecutionInfoResponse EndGetExecutionInfo(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/GetExecutionInfo2", ReplyAction = "*"), XmlSerializerFormat]
        GetExecutionInfo2Response GetExecutionInfo2(GetExecutionInfo2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetExecutionInfo2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetExecutionInfo2(GetExecutionInfo2Request request, AsyncCallback callback, object asyncState);
        GetExecutionInfo2Response EndGetExecutionInfo2(IAsyncResult result);
        /// <summary>
        /// GetDocumentMap sends only headers and replies with the root of a DocumentMapNode tree.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetDocumentMap", ReplyAction = "*"), XmlSerializerFormat]
        GetDocumentMapResponse GetDocumentMap(GetDocumentMapRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetDocumentMap", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetDocumentMap(GetDocumentMapRequest request, AsyncCallback callback, object asyncState);
        GetDocumentMapResponse EndGetDocumentMap(IAsyncResult result);
        /// <summary>
        /// The two drillthrough loads are the only operations whose request and reply both carry an
        /// ExecutionHeader; the request body holds a single DrillthroughID string.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LoadDrillthroughTarget", ReplyAction = "*"), XmlSerializerFormat]
        LoadDrillthroughTargetResponse LoadDrillthroughTarget(LoadDrillthroughTargetRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LoadDrillthroughTarget", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLoadDrillthroughTarget(LoadDrillthroughTargetRequest request, AsyncCallback callback, object asyncState);
        LoadDrillthroughTargetResponse EndLoadDrillthroughTarget(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/LoadDrillthroughTarget2", ReplyAction = "*"), XmlSerializerFormat]
        LoadDrillthroughTarget2Response LoadDrillthroughTarget2(LoadDrillthroughTarget2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LoadDrillthroughTarget2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLoadDrillthroughTarget2(LoadDrillthroughTarget2Request request, AsyncCallback callback, object asyncState);
        LoadDrillthroughTarget2Response EndLoadDrillthroughTarget2(IAsyncResult result);
        /// <summary>
        /// ToggleItem sends one ToggleID string and gets back a single bool named Found.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/ToggleItem", ReplyAction = "*"), XmlSerializerFormat]
        ToggleItemResponse ToggleItem(ToggleItemRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ToggleItem", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginToggleItem(ToggleItemRequest request, AsyncCallback callback, object asyncState);
        ToggleItemResponse EndToggleItem(IAsyncResult result);
        /// <summary>
        /// NavigateDocumentMap and NavigateBookmark each send one ID string and reply with a page
        /// number; the bookmark reply also returns a UniqueName.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/NavigateDocumentMap", ReplyAction = "*"), XmlSerializerFormat]
        NavigateDocumentMapResponse NavigateDocumentMap(NavigateDocumentMapRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/NavigateDocumentMap", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginNavigateDocumentMap(NavigateDocumentMapRequest request, AsyncCallback callback, object asyncState);
        NavigateDocumentMapResponse EndNavigateDocumentMap(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/NavigateBookmark", ReplyAction = "*"), XmlSerializerFormat]
        NavigateBookmarkResponse NavigateBookmark(NavigateBookmarkRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/NavigateBookmark", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginNavigateBookmark(NavigateBookmarkRequest request, AsyncCallback callback, object asyncState);
        NavigateBookmarkResponse EndNavigateBookmark(IAsyncResult result);
        /// <summary>
        /// FindString sends a page range and a search text and replies with one page number.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/FindString", ReplyAction = "*"), XmlSerializerFormat]
        FindStringResponse FindString(FindStringRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/FindString", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginFindString(FindStringRequest request, AsyncCallback callback, object asyncState);
        FindStringResponse EndFindString(IAsyncResult result);
        /// <summary>
        /// Sort sends an item name, a direction and a Clear flag and replies with page number,
        /// report item and NumPages; Sort2 appends PaginationMode to the request and returns
        /// ExecutionInfo2 in place of NumPages.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/Sort", ReplyAction = "*"), XmlSerializerFormat]
        SortResponse Sort(SortRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/Sort", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSort(SortRequest request, AsyncCallback callback, object asyncState);
        SortResponse EndSort(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/Sort2", ReplyAction = "*"), XmlSerializerFormat]
        Sort2Response Sort2(Sort2Request request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/Sort2", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginSort2(Sort2Request request, AsyncCallback callback, object asyncState);
        Sort2Response EndSort2(IAsyncResult result);
        /// <summary>
        /// GetRenderResource and ListRenderingExtensions carry only TrustedUserHeader, so they can
        /// be sent without any execution ID.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/GetRenderResource", ReplyAction = "*"), XmlSerializerFormat]
        GetRenderResourceResponse GetRenderResource(GetRenderResourceRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/GetRenderResource", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginGetRenderResource(GetRenderResourceRequest request, AsyncCallback callback, object asyncState);
        GetRenderResourceResponse EndGetRenderResource(IAsyncResult result);
        [OperationContract(Action = Soap.Ns + "/ListRenderingExtensions", ReplyAction = "*"), XmlSerializerFormat]
        ListRenderingExtensionsResponse ListRenderingExtensions(ListRenderingExtensionsRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/ListRenderingExtensions", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginListRenderingExtensions(ListRenderingExtensionsRequest request, AsyncCallback callback, object asyncState);
        ListRenderingExtensionsResponse EndListRenderingExtensions(IAsyncResult result);
        /// <summary>
        /// LogonUser sends user name, password and authority as plain body strings, and its request
        /// has no header at all.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/LogonUser", ReplyAction = "*"), XmlSerializerFormat]
        LogonUserResponse LogonUser(LogonUserRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/LogonUser", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLogonUser(LogonUserRequest request, AsyncCallback callback, object asyncState);
        LogonUserResponse EndLogonUser(IAsyncResult result);
        /// <summary>
        /// Logoff sends neither a header nor a body member; only its reply carries a header.
        /// </summary>
        [OperationContract(Action = Soap.Ns + "/Logoff", ReplyAction = "*"), XmlSerializerFormat]
        LogoffResponse Logoff(LogoffRequest request);
        [OperationContract(AsyncPattern = true, Action = Soap.Ns + "/Logoff", ReplyAction = "*"), XmlSerializerFormat]
        IAsyncResult BeginLogoff(LogoffRequest request, AsyncCallback callback, object asyncState);
        LogoffResponse EndLogoff(IAsyncResult result);
    }

    /// <summary>
    /// Combining the contract with IClientChannel lets one channel object both make the calls above
    /// and be opened, closed or aborted through the channel interface.
    /// </summary>
    public interface ReportExecutionServiceSoapChannel : ReportExecutionServiceSoap, IClientChannel { }

    /// <summary>
    /// Holds the namespace used by every Action, wrapper, header, body member and data type in this
    /// file, so changing it changes the whole wire format at once.
    /// </summary>
    static class Soap {
        internal const string Ns = "http://schemas.microsoft.com/sqlserver/2005/06/30/reporting/reportingservices";
    }

    /// <summary>
    /// IsWrapped puts the body members inside one element named by WrapperName in Soap.Ns; request
    /// wrappers use the operation name and reply wrappers append Response to it.
    /// </summary>
    [MessageContract(WrapperName = "ListSecureMethods", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSecureMethodsRequest {
        /// <summary>
        /// A MessageHeader member travels as a SOAP header element outside the body wrapper, and
        /// its position among the fields has no effect on the body order.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "ListSecureMethodsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListSecureMethodsResponse {
        /// <summary>
        /// A string array without XmlArrayItem writes each item under XmlSerializer's default item
        /// name for strings.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string[] ListSecureMethodsResult;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// The request holds one header and two string body members, and no ExecutionHeader because no
    /// execution exists before a load.
    /// </summary>
    [MessageContract(WrapperName = "LoadReport", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReportRequest {
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// Order fixes each body member's position inside the wrapper: Report is written first,
        /// then HistoryID.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string HistoryID;
    }

    /// <summary>
    /// The reply carries two headers around one body member; header order in the class does not
    /// matter, since headers go into the SOAP header block.
    /// </summary>
    [MessageContract(WrapperName = "LoadReportResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReportResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
        /// <summary>
        /// The body element is named executionInfo with a lower-case e, since a body member's
        /// element name defaults to its field name.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo executionInfo;
        /// <summary>
        /// The reply's ExecutionHeader is the header that holds the ExecutionID returned for this
        /// load.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
    }

    [MessageContract(WrapperName = "LoadReport2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReport2Request {
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Report;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string HistoryID;
    }

    /// <summary>
    /// Same layout as LoadReportResponse with the body member typed as ExecutionInfo2 under the
    /// same element name.
    /// </summary>
    [MessageContract(WrapperName = "LoadReport2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReport2Response {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
    }

    /// <summary>
    /// The request has no string path at all; the definition bytes are the only body member.
    /// </summary>
    [MessageContract(WrapperName = "LoadReportDefinition", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReportDefinitionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// XmlSerializer writes a byte array body member as base64 text and decodes it the same way
        /// on reading.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Definition;
    }

    [MessageContract(WrapperName = "LoadReportDefinitionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReportDefinitionResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo executionInfo;
        /// <summary>
        /// warnings is the second body member, so it follows executionInfo inside the reply
        /// wrapper.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public Warning[] warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
    }

    [MessageContract(WrapperName = "LoadReportDefinition2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReportDefinition2Request {
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Definition;
    }

    /// <summary>
    /// Same layout as LoadReportDefinitionResponse, with ExecutionInfo2 in the first body position.
    /// </summary>
    [MessageContract(WrapperName = "LoadReportDefinition2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadReportDefinition2Response {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 executionInfo;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public Warning[] warnings;
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
    }

    [MessageContract(WrapperName = "SetExecutionCredentials", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionCredentialsRequest {
        /// <summary>
        /// Both headers travel in the SOAP header block before the body, and ExecutionHeader is the
        /// one that carries the ID.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// DataSourceCredentials declares no members, so each array item is written as an empty
        /// element.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSourceCredentials[] Credentials;
    }

    /// <summary>
    /// Execution-scoped replies such as this one return only ServerInfoHeader as a header, not a
    /// new ExecutionHeader.
    /// </summary>
    [MessageContract(WrapperName = "SetExecutionCredentialsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionCredentialsResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetExecutionCredentials2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionCredentials2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DataSourceCredentials[] Credentials;
    }

    [MessageContract(WrapperName = "SetExecutionCredentials2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionCredentials2Response {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// The request carries the execution ID in a header and the parameter values in the body.
    /// </summary>
    [MessageContract(WrapperName = "SetExecutionParameters", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionParametersRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// Each ParameterValue item writes Name, Value and Label in declaration order, and a null
        /// string member is left out of its item.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ParameterValue[] Parameters;
        /// <summary>
        /// ParameterLanguage is the second body element, after the whole parameter array.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ParameterLanguage;
    }

    [MessageContract(WrapperName = "SetExecutionParametersResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionParametersResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "SetExecutionParameters2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionParameters2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ParameterValue[] Parameters;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ParameterLanguage;
    }

    /// <summary>
    /// Same reply layout as SetExecutionParametersResponse with ExecutionInfo2 as the body member.
    /// </summary>
    [MessageContract(WrapperName = "SetExecutionParameters2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SetExecutionParameters2Response {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// Two headers and no body member: the execution to reset is named only by the ExecutionHeader.
    /// </summary>
    [MessageContract(WrapperName = "ResetExecution", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ResetExecutionRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "ResetExecutionResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ResetExecutionResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ResetExecution2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ResetExecution2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "ResetExecution2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ResetExecution2Response {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// The request names the execution through its header and the output through the two body
    /// strings.
    /// </summary>
    [MessageContract(WrapperName = "Render", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RenderRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// Format comes first and DeviceInfo second; both are plain strings, so any markup placed
        /// in DeviceInfo is escaped as text by XmlSerializer.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Format;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string DeviceInfo;
    }

    [MessageContract(WrapperName = "RenderResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RenderResponse {
        /// <summary>
        /// Result holds the rendered bytes decoded from base64, and the reply's other members
        /// follow it in Order 1 to 5.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Result;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Extension;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string MimeType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string Encoding;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public Warning[] Warnings;
        /// <summary>
        /// StreamIds is the last body member of the reply and arrives as a string array.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public string[] StreamIds;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "Render2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class Render2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Format;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string DeviceInfo;
        /// <summary>
        /// PaginationMode is an enum with no Specified flag, so it is always written, even when
        /// left at its zero value.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public PageCountMode PaginationMode;
    }

    [MessageContract(WrapperName = "Render2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class Render2Response {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Result;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Extension;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string MimeType;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public string Encoding;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 4)] public Warning[] Warnings;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 5)] public string[] StreamIds;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// The request has three body strings, one more than Render, to name the stream.
    /// </summary>
    [MessageContract(WrapperName = "RenderStream", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RenderStreamRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Format;
        /// <summary>
        /// StreamID sits between Format and DeviceInfo, unlike Render where DeviceInfo follows
        /// Format directly.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string StreamID;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string DeviceInfo;
    }

    [MessageContract(WrapperName = "RenderStreamResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class RenderStreamResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Result;
        /// <summary>
        /// This reply lists Encoding before MimeType, the reverse of RenderResponse.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string Encoding;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string MimeType;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// Headers only; the reply returns the execution info for the ID sent in ExecutionHeader.
    /// </summary>
    [MessageContract(WrapperName = "GetExecutionInfo", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExecutionInfoRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "GetExecutionInfoResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExecutionInfoResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetExecutionInfo2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExecutionInfo2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "GetExecutionInfo2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetExecutionInfo2Response {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 executionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// Headers only, like GetExecutionInfo; the tree comes back in the reply body.
    /// </summary>
    [MessageContract(WrapperName = "GetDocumentMap", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetDocumentMapRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "GetDocumentMapResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetDocumentMapResponse {
        /// <summary>
        /// result is the root node, and its Children arrays nest further nodes to any depth.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public DocumentMapNode result;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// DrillthroughID is the only body member, sent with both headers.
    /// </summary>
    [MessageContract(WrapperName = "LoadDrillthroughTarget", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadDrillthroughTargetRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DrillthroughID;
    }

    [MessageContract(WrapperName = "LoadDrillthroughTargetResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadDrillthroughTargetResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        /// <summary>
        /// Unlike the other replies, this body member is named ExecutionInfo with a capital E, so
        /// its element name differs from executionInfo elsewhere.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo ExecutionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "LoadDrillthroughTarget2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadDrillthroughTarget2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DrillthroughID;
    }

    [MessageContract(WrapperName = "LoadDrillthroughTarget2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LoadDrillthroughTarget2Response {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        /// <summary>
        /// Same capitalised element name as in LoadDrillthroughTargetResponse, but typed as
        /// ExecutionInfo2.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public ExecutionInfo2 ExecutionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ToggleItem", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ToggleItemRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// ToggleID is the only body member; the execution comes from the header.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string ToggleID;
    }

    [MessageContract(WrapperName = "ToggleItemResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ToggleItemResponse {
        /// <summary>
        /// Found is the reply's single body member, next to the usual ServerInfoHeader.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public bool Found;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "NavigateDocumentMap", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class NavigateDocumentMapRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string DocMapID;
    }

    [MessageContract(WrapperName = "NavigateDocumentMapResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class NavigateDocumentMapResponse {
        /// <summary>
        /// PageNumber is the only body member of this reply.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int PageNumber;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "NavigateBookmark", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class NavigateBookmarkRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string BookmarkID;
    }

    [MessageContract(WrapperName = "NavigateBookmarkResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class NavigateBookmarkResponse {
        /// <summary>
        /// The bookmark reply adds UniqueName after PageNumber as its second body element.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int PageNumber;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string UniqueName;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "FindString", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FindStringRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// StartPage and EndPage are plain ints, so both are always sent, and any values, including
        /// zero or StartPage above EndPage, go out as given.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int StartPage;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public int EndPage;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string FindValue;
    }

    [MessageContract(WrapperName = "FindStringResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class FindStringResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int PageNumber;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "Sort", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SortRequest {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        /// <summary>
        /// SortItem names the item, Direction is written by enum member name, and Clear is a plain
        /// bool that is always sent.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SortItem;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public SortDirectionEnum Direction;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool Clear;
    }

    [MessageContract(WrapperName = "SortResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class SortResponse {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int PageNumber;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ReportItem;
        /// <summary>
        /// NumPages is the third body member, after PageNumber and ReportItem.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public int NumPages;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "Sort2", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class Sort2Request {
        [MessageHeader(Namespace = Soap.Ns)] public ExecutionHeader ExecutionHeader;
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string SortItem;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public SortDirectionEnum Direction;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public bool Clear;
        /// <summary>
        /// PaginationMode is appended as the fourth body member, after the three Sort members.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 3)] public PageCountMode PaginationMode;
    }

    [MessageContract(WrapperName = "Sort2Response", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class Sort2Response {
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public int PageNumber;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string ReportItem;
        /// <summary>
        /// Sort2 puts ExecutionInfo2 in the third body position where SortResponse has NumPages.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public ExecutionInfo2 ExecutionInfo;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "GetRenderResource", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetRenderResourceRequest {
        /// <summary>
        /// This request carries TrustedUserHeader but no ExecutionHeader.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string Format;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string DeviceInfo;
    }

    [MessageContract(WrapperName = "GetRenderResourceResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class GetRenderResourceResponse {
        /// <summary>
        /// Result comes first and MimeType second; this reply has no Encoding or Extension member.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public byte[] Result;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string MimeType;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "ListRenderingExtensions", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListRenderingExtensionsRequest {
        [MessageHeader(Namespace = Soap.Ns)] public TrustedUserHeader TrustedUserHeader;
    }

    [MessageContract(WrapperName = "ListRenderingExtensionsResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class ListRenderingExtensionsResponse {
        /// <summary>
        /// Extension declares no members, so each item arrives as an Extension object with nothing
        /// set from its content.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public Extension[] Extensions;
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    [MessageContract(WrapperName = "LogonUser", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogonUserRequest {
        /// <summary>
        /// The three body members are lower-case element names taken from the field names, in the
        /// order userName, password, authority.
        /// </summary>
        [MessageBodyMember(Namespace = Soap.Ns, Order = 0)] public string userName;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 1)] public string password;
        [MessageBodyMember(Namespace = Soap.Ns, Order = 2)] public string authority;
    }

    [MessageContract(WrapperName = "LogonUserResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogonUserResponse {
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// An empty wrapped contract still writes the Logoff wrapper element, so the body is not empty
    /// on the wire.
    /// </summary>
    [MessageContract(WrapperName = "Logoff", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogoffRequest {
    }

    [MessageContract(WrapperName = "LogoffResponse", WrapperNamespace = Soap.Ns, IsWrapped = true)]
    public class LogoffResponse {
        /// <summary>
        /// ServerInfoHeader is the only member of this reply.
        /// </summary>
        [MessageHeader(Namespace = Soap.Ns)] public ServerInfoHeader ServerInfoHeader;
    }

    /// <summary>
    /// Each CompletedEventArgs class in this file passes exception, cancellation flag and user
    /// state to AsyncCompletedEventArgs, which exposes them as Error, Cancelled and UserState.
    /// </summary>
    public class ListSecureMethodsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListSecureMethodsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LoadReportCompletedEventArgs : AsyncCompletedEventArgs {
        public LoadReportCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LoadReport2CompletedEventArgs : AsyncCompletedEventArgs {
        public LoadReport2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LoadReportDefinitionCompletedEventArgs : AsyncCompletedEventArgs {
        public LoadReportDefinitionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LoadReportDefinition2CompletedEventArgs : AsyncCompletedEventArgs {
        public LoadReportDefinition2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetExecutionCredentialsCompletedEventArgs : AsyncCompletedEventArgs {
        public SetExecutionCredentialsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetExecutionCredentials2CompletedEventArgs : AsyncCompletedEventArgs {
        public SetExecutionCredentials2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetExecutionParametersCompletedEventArgs : AsyncCompletedEventArgs {
        public SetExecutionParametersCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SetExecutionParameters2CompletedEventArgs : AsyncCompletedEventArgs {
        public SetExecutionParameters2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ResetExecutionCompletedEventArgs : AsyncCompletedEventArgs {
        public ResetExecutionCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ResetExecution2CompletedEventArgs : AsyncCompletedEventArgs {
        public ResetExecution2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class RenderCompletedEventArgs : AsyncCompletedEventArgs {
        public RenderCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class Render2CompletedEventArgs : AsyncCompletedEventArgs {
        public Render2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class RenderStreamCompletedEventArgs : AsyncCompletedEventArgs {
        public RenderStreamCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetExecutionInfoCompletedEventArgs : AsyncCompletedEventArgs {
        public GetExecutionInfoCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetExecutionInfo2CompletedEventArgs : AsyncCompletedEventArgs {
        public GetExecutionInfo2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetDocumentMapCompletedEventArgs : AsyncCompletedEventArgs {
        public GetDocumentMapCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LoadDrillthroughTargetCompletedEventArgs : AsyncCompletedEventArgs {
        public LoadDrillthroughTargetCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LoadDrillthroughTarget2CompletedEventArgs : AsyncCompletedEventArgs {
        public LoadDrillthroughTarget2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ToggleItemCompletedEventArgs : AsyncCompletedEventArgs {
        public ToggleItemCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class NavigateDocumentMapCompletedEventArgs : AsyncCompletedEventArgs {
        public NavigateDocumentMapCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class NavigateBookmarkCompletedEventArgs : AsyncCompletedEventArgs {
        public NavigateBookmarkCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class FindStringCompletedEventArgs : AsyncCompletedEventArgs {
        public FindStringCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class SortCompletedEventArgs : AsyncCompletedEventArgs {
        public SortCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class Sort2CompletedEventArgs : AsyncCompletedEventArgs {
        public Sort2CompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class GetRenderResourceCompletedEventArgs : AsyncCompletedEventArgs {
        public GetRenderResourceCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class ListRenderingExtensionsCompletedEventArgs : AsyncCompletedEventArgs {
        public ListRenderingExtensionsCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LogonUserCompletedEventArgs : AsyncCompletedEventArgs {
        public LogonUserCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }
    public class LogoffCompletedEventArgs : AsyncCompletedEventArgs {
        public LogoffCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) { }
    }

    /// <summary>
    /// XmlType places the type in Soap.Ns for XmlSerializer; DataContract takes effect only where
    /// DataContractSerializer writes the type, and every operation here uses XmlSerializer instead.
    /// </summary>
    [XmlType(Namespace = Soap.Ns), DataContract(Namespace = Soap.Ns)]
    public class ExecutionHeader {
        /// <summary>
        /// ExecutionID is the one value the header carries; DataMember names it for
        /// DataContractSerializer only.
        /// </summary>
        [DataMember] public string ExecutionID;
    }

    /// <summary>
    /// XmlSerializer writes these fields as child elements in Soap.Ns in declaration order.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public class ExecutionInfo {
        /// <summary>
        /// NumPages is an int with no Specified flag, so a reply that leaves it out reads as 0.
        /// </summary>
        public int NumPages;
        /// <summary>
        /// Parameters arrives as an array of ReportParameter elements, and stays null when the
        /// reply has no Parameters element.
        /// </summary>
        public ReportParameter[] Parameters;
        public string ExecutionID;
        public string ReportPath;
        /// <summary>
        /// ReportPageSettings nests paper size and margins, each a separate object that is null
        /// when its element is missing.
        /// </summary>
        public PageSettings ReportPageSettings;
    }

    [XmlType(Namespace = Soap.Ns)]
    public class PageSettings {
        public ReportPaperSize PaperSize;
        public ReportMargins Margins;
    }

    [XmlType(Namespace = Soap.Ns)]
    public class ReportPaperSize {
        /// <summary>
        /// Height and Width are doubles that read as 0 when missing; the type states no unit.
        /// </summary>
        public double Height;
        public double Width;
    }

    [XmlType(Namespace = Soap.Ns)]
    public class ReportMargins {
        /// <summary>
        /// The four margins are plain doubles in the order Top, Bottom, Left, Right, each 0 when
        /// missing.
        /// </summary>
        public double Top;
        public double Bottom;
        public double Left;
        public double Right;
    }

    /// <summary>
    /// Each value-type field is paired with an XmlIgnore bool named by adding Specified;
    /// XmlSerializer sets that flag when the element appears and, when writing, sends the value
    /// only if the flag is true.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public class ReportParameter {
        public string Name;
        public ParameterTypeEnum Type;
        /// <summary>
        /// Example: a reply holding a Type element sets Type and TypeSpecified true; one without it
        /// leaves Type at its zero value and TypeSpecified false, which is how the two cases are
        /// told apart.
        /// </summary>
        [XmlIgnore] public bool TypeSpecified;
        public bool Nullable;
        [XmlIgnore] public bool NullableSpecified;
        public bool AllowBlank;
        [XmlIgnore] public bool AllowBlankSpecified;
        public bool MultiValue;
        [XmlIgnore] public bool MultiValueSpecified;
        public bool QueryParameter;
        [XmlIgnore] public bool QueryParameterSpecified;
        /// <summary>
        /// Name, Prompt, Dependencies, ValidValues, DefaultValues and ErrorMessage are reference
        /// types and need no flag: a missing element leaves them null.
        /// </summary>
        public string Prompt;
        public bool PromptUser;
        [XmlIgnore] public bool PromptUserSpecified;
        /// <summary>
        /// XmlArrayItem makes each dependency a Dependency element inside the Dependencies wrapper.
        /// </summary>
        [XmlArrayItem("Dependency")] public string[] Dependencies;
        public bool ValidValuesQueryBased;
        [XmlIgnore] public bool ValidValuesQueryBasedSpecified;
        /// <summary>
        /// ValidValues has no XmlArrayItem, so each item takes the default element name ValidValue
        /// from its type.
        /// </summary>
        public ValidValue[] ValidValues;
        public bool DefaultValuesQueryBased;
        [XmlIgnore] public bool DefaultValuesQueryBasedSpecified;
        /// <summary>
        /// Each default value is a Value element; the array can be null or empty when the reply
        /// holds no defaults.
        /// </summary>
        [XmlArrayItem("Value")] public string[] DefaultValues;
        /// <summary>
        /// State has its own StateSpecified flag, so an absent State reads as the enum's zero value
        /// with the flag false.
        /// </summary>
        public ParameterStateEnum State;
        [XmlIgnore] public bool StateSpecified;
        public string ErrorMessage;
    }

    [XmlType(Namespace = Soap.Ns)]
    public class ValidValue {
        /// <summary>
        /// Label and Value are both strings, so each pair keeps the text exactly as received, with
        /// no type conversion.
        /// </summary>
        public string Label;
        public string Value;
    }

    [XmlType(Namespace = Soap.Ns)]
    public class ParameterValue {
        /// <summary>
        /// Name matches a ReportParameter by its name and Value carries the value as text; Label is
        /// optional and is left out when null.
        /// </summary>
        public string Name;
        public string Value;
        public string Label;
    }

    [XmlType(Namespace = Soap.Ns)]
    public class DocumentMapNode {
        public string Label;
        public string UniqueName;
        /// <summary>
        /// Children holds nested nodes of the same type, so the map forms a tree; a leaf's Children
        /// stays null when no element is present.
        /// </summary>
        public DocumentMapNode[] Children;
    }

    /// <summary>
    /// XmlSerializer writes the enum by member name, so renaming None, Ascending or Descending
    /// changes what is sent and what can be read back.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)]
    public enum SortDirectionEnum { None, Ascending, Descending }
    /// <summary>
    /// These types declare no members, so XmlSerializer writes them as empty elements and skips any
    /// child content in them on reading.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)] public class DataSourceCredentials { }
    [XmlType(Namespace = Soap.Ns)] public class ExecutionInfo2 { }
    [XmlType(Namespace = Soap.Ns)] public class Extension { }
    /// <summary>
    /// Like ExecutionHeader, these header types carry DataContract as well as XmlType; with no
    /// members, a received header becomes an empty object.
    /// </summary>
    [XmlType(Namespace = Soap.Ns), DataContract(Namespace = Soap.Ns)] public class ServerInfoHeader { }
    /// <summary>
    /// TrustedUserHeader appears in every request contract in this file except those of LogonUser
    /// and Logoff.
    /// </summary>
    [XmlType(Namespace = Soap.Ns), DataContract(Namespace = Soap.Ns)] public class TrustedUserHeader { }
    /// <summary>
    /// Warning arrays appear in the two definition-load replies and the two Render replies, and
    /// each item is an empty object.
    /// </summary>
    [XmlType(Namespace = Soap.Ns)] public class Warning { }
}
