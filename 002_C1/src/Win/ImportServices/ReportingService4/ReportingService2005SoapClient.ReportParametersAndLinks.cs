/*
 * Client-side proxy operations for a report server SOAP service built on WCF ClientBase, covering
 * report parameters, linked reports, report links, render resources and execution options. Each
 * operation is offered four ways: an explicit interface member that hands a request message to
 * base.Channel, a public synchronous wrapper that packs loose arguments into that request and
 * unpacks the response, a Begin/End pair in the IAsyncResult pattern, and an event-based XxxAsync
 * method. The event-based path runs from XxxAsync into ClientBase.InvokeAsync, then the private
 * OnBegin adapter, the public Begin method and the channel. On completion, the OnEnd adapter
 * gathers the outputs into an object array and the OnCompleted callback raises the matching
 * Completed event. Adapter delegates are cached in instance fields and created on first use, and
 * positions inside the object arrays are the contract between the Async method, its OnBegin and
 * OnEnd adapters and the event-args types.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    using System;


    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        
        /// <summary>
        /// Starts the event-based resource-contents call. The three adapter delegates are built
        /// only on the first call on this client and reused afterwards. ClientBase.InvokeAsync then
        /// drives begin, end and completion, and userState comes back as UserState in the
        /// completion event.
        /// </summary>
        public void GetResourceContentsAsync(string Resource, object userState) {
            if ((this.onBeginGetResourceContentsDelegate == null)) {
                this.onBeginGetResourceContentsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetResourceContents);
            }
            if ((this.onEndGetResourceContentsDelegate == null)) {
                this.onEndGetResourceContentsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetResourceContents);
            }
            if ((this.onGetResourceContentsCompletedDelegate == null)) {
                this.onGetResourceContentsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetResourceContentsCompleted);
            }
            // Resource is the only element of the argument array, and the begin adapter reads it
            // back by position. The array's length and order must therefore stay in step with what
            // that adapter unpacks.
            base.InvokeAsync(this.onBeginGetResourceContentsDelegate, new object[] {
                        Resource}, this.onEndGetResourceContentsDelegate, this.onGetResourceContentsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface implementation that sends the whole request message through the
        /// channel ClientBase created. Because it is explicit, it can be reached only through a
        /// ReportingService2005Soap reference. EditorBrowsable Advanced keeps it out of default
        /// IntelliSense listings.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportParametersResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetReportParameters(C1.Win.ImportServices.ReportingService4.GetReportParametersRequest request) {
            return base.Channel.GetReportParameters(request);
        }
        
        /// <summary>
        /// Synchronous wrapper: it copies each argument onto a new GetReportParametersRequest,
        /// sends it and blocks until the reply arrives. It then splits the response into the
        /// Parameters out value and the returned ServerInfoHeader. No argument is checked here, so
        /// nulls go into the request as given, and any fault or communication exception from the
        /// channel reaches the caller unchanged.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetReportParameters(string Report, string HistoryID, bool ForRendering, C1.Win.ImportServices.ReportingService4.ParameterValue[] Values, C1.Win.ImportServices.ReportingService4.DataSourceCredentials[] Credentials, out C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters) {
            C1.Win.ImportServices.ReportingService4.GetReportParametersRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportParametersRequest();
            inValue.Report = Report;
            inValue.HistoryID = HistoryID;
            inValue.ForRendering = ForRendering;
            inValue.Values = Values;
            inValue.Credentials = Credentials;
            // The cast to the interface is needed because the request-taking overload is an
            // explicit implementation. Through the class type the call would not resolve to it at
            // all.
            C1.Win.ImportServices.ReportingService4.GetReportParametersResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetReportParameters(inValue);
            // The operation's real data reaches callers only through this out argument; the return
            // value carries just the server header.
            Parameters = retVal.Parameters;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Message-level begin call. callback and asyncState pass untouched to the channel, which
        /// invokes callback when the exchange ends, possibly on a thread other than the caller's.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetReportParameters(C1.Win.ImportServices.ReportingService4.GetReportParametersRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetReportParameters(request, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the same request as the synchronous wrapper but returns at once. The caller must
        /// later hand the returned IAsyncResult to EndGetReportParameters to obtain the parameters
        /// and to surface any error.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetReportParameters(string Report, string HistoryID, bool ForRendering, C1.Win.ImportServices.ReportingService4.ParameterValue[] Values, C1.Win.ImportServices.ReportingService4.DataSourceCredentials[] Credentials, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetReportParametersRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportParametersRequest();
            inValue.Report = Report;
            inValue.HistoryID = HistoryID;
            inValue.ForRendering = ForRendering;
            inValue.Values = Values;
            inValue.Credentials = Credentials;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetReportParameters(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes a call started by the message-level begin. result must be the IAsyncResult
        /// that begin returned, and the channel rethrows here any failure of the exchange.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportParametersResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetReportParameters(System.IAsyncResult result) {
            return base.Channel.EndGetReportParameters(result);
        }
        
        /// <summary>
        /// Unpacks the finished response exactly as the synchronous wrapper does, so both paths
        /// give callers Parameters as an out argument and the ServerInfoHeader as the return value.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetReportParameters(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters) {
            C1.Win.ImportServices.ReportingService4.GetReportParametersResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetReportParameters(result);
            Parameters = retVal.Parameters;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter handed to InvokeAsync. It turns the positional array built in
        /// GetReportParametersAsync back into typed arguments: index 0 Report, 1 HistoryID, 2
        /// ForRendering, 3 Values, 4 Credentials. Reordering the array without changing these
        /// indices would cast the wrong value and throw InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginGetReportParameters(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            string HistoryID = ((string)(inValues[1]));
            // This unboxes a boxed bool. It succeeds because GetReportParametersAsync always boxes
            // a bool into slot 2; a null or another type there would throw.
            bool ForRendering = ((bool)(inValues[2]));
            C1.Win.ImportServices.ReportingService4.ParameterValue[] Values = ((C1.Win.ImportServices.ReportingService4.ParameterValue[])(inValues[3]));
            C1.Win.ImportServices.ReportingService4.DataSourceCredentials[] Credentials = ((C1.Win.ImportServices.ReportingService4.DataSourceCredentials[])(inValues[4]));
            return this.BeginGetReportParameters(Report, HistoryID, ForRendering, Values, Credentials, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter: it runs EndGetReportParameters and packs the outputs, with Parameters at
        /// index 0 and the ServerInfoHeader at index 1. ClientBase passes this array on as Results,
        /// and GetReportParametersCompletedEventArgs receives it unchanged, so this order fixes
        /// which index holds which value.
        /// </summary>
        private object[] OnEndGetReportParameters(System.IAsyncResult result) {
            // GetDefaultValueForInitialization gives default of the type, null for this array. The
            // out argument on the next line overwrites it, so it only starts the local with a
            // value.
            C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ReportParameter[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetReportParameters(result, out Parameters);
            return new object[] {
                    Parameters,
                    retVal};
        }
        
        /// <summary>
        /// Completion callback that ClientBase posts through the synchronization context captured
        /// when InvokeAsync ran, so a call started on a UI thread finishes on that thread. Results,
        /// Error, Cancelled and UserState are copied into the typed event args. If no handler is
        /// attached, the outcome, including any error, is discarded.
        /// </summary>
        private void OnGetReportParametersCompleted(object state) {
            if ((this.GetReportParametersCompleted != null)) {
                // The cast holds because ClientBase passes its own InvokeAsyncCompletedEventArgs
                // as the state of this callback.
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetReportParametersCompleted(this, new GetReportParametersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload without user state: it forwards with null, so the completion event's UserState
        /// is null and overlapping calls cannot be told apart by it.
        /// </summary>
        public void GetReportParametersAsync(string Report, string HistoryID, bool ForRendering, C1.Win.ImportServices.ReportingService4.ParameterValue[] Values, C1.Win.ImportServices.ReportingService4.DataSourceCredentials[] Credentials) {
            this.GetReportParametersAsync(Report, HistoryID, ForRendering, Values, Credentials, null);
        }
        
        /// <summary>
        /// Event-based entry point: on first use it creates the begin, end and completion
        /// delegates, and later calls on this client reuse them. It then gives
        /// ClientBase.InvokeAsync the arguments as a positional array and returns at once. The
        /// result and any error arrive only through GetReportParametersCompleted.
        /// </summary>
        public void GetReportParametersAsync(string Report, string HistoryID, bool ForRendering, C1.Win.ImportServices.ReportingService4.ParameterValue[] Values, C1.Win.ImportServices.ReportingService4.DataSourceCredentials[] Credentials, object userState) {
            if ((this.onBeginGetReportParametersDelegate == null)) {
                this.onBeginGetReportParametersDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetReportParameters);
            }
            if ((this.onEndGetReportParametersDelegate == null)) {
                this.onEndGetReportParametersDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetReportParameters);
            }
            if ((this.onGetReportParametersCompletedDelegate == null)) {
                this.onGetReportParametersCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetReportParametersCompleted);
            }
            // The order Report, HistoryID, ForRendering, Values, Credentials must match the
            // indices OnBeginGetReportParameters reads. ForRendering is boxed into the array here.
            base.InvokeAsync(this.onBeginGetReportParametersDelegate, new object[] {
                        Report,
                        HistoryID,
                        ForRendering,
                        Values,
                        Credentials}, this.onEndGetReportParametersDelegate, this.onGetReportParametersCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Message-level call that stores parameter settings for a report. It is the point where
        /// the synchronous path's request meets the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportParametersResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetReportParameters(C1.Win.ImportServices.ReportingService4.SetReportParametersRequest request) {
            return base.Channel.SetReportParameters(request);
        }
        
        /// <summary>
        /// Synchronous wrapper: BatchHeader, Report and Parameters go into a
        /// SetReportParametersRequest. The response carries nothing beyond the ServerInfoHeader,
        /// which is returned. Nulls are copied into the request as given.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetReportParameters(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters) {
            C1.Win.ImportServices.ReportingService4.SetReportParametersRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportParametersRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Parameters = Parameters;
            // This goes through the interface cast for the same reason as GetReportParameters:
            // only an interface reference reaches the explicit overload.
            C1.Win.ImportServices.ReportingService4.SetReportParametersResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetReportParameters(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level begin for setting parameters. The channel, not this class, decides when
        /// callback runs.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetReportParameters(C1.Win.ImportServices.ReportingService4.SetReportParametersRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetReportParameters(request, callback, asyncState);
        }
        
        /// <summary>
        /// Non-blocking counterpart of SetReportParameters. Pair it with EndSetReportParameters,
        /// which is where a server fault for this call is raised.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetReportParameters(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetReportParametersRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportParametersRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Parameters = Parameters;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetReportParameters(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Finishes the message-level exchange and yields the raw response object.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportParametersResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetReportParameters(System.IAsyncResult result) {
            return base.Channel.EndSetReportParameters(result);
        }
        
        /// <summary>
        /// Returns only the ServerInfoHeader, since this response has no other output to unpack.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetReportParameters(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetReportParametersResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetReportParameters(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter: index 0 BatchHeader, 1 Report, 2 Parameters, matching
        /// SetReportParametersAsync. These are reference-type casts, so a null in any slot passes
        /// through into the request unchanged.
        /// </summary>
        private System.IAsyncResult OnBeginSetReportParameters(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters = ((C1.Win.ImportServices.ReportingService4.ReportParameter[])(inValues[2]));
            return this.BeginSetReportParameters(BatchHeader, Report, Parameters, callback, asyncState);
        }
        
        /// <summary>
        /// The header is the only element, at index 0, because setting parameters produces no other
        /// output.
        /// </summary>
        private object[] OnEndSetReportParameters(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetReportParameters(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises SetReportParametersCompleted on the context captured by InvokeAsync. It does
        /// nothing when no handler is attached.
        /// </summary>
        private void OnSetReportParametersCompleted(object state) {
            if ((this.SetReportParametersCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetReportParametersCompleted(this, new SetReportParametersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state, so UserState in the completion event is null.
        /// </summary>
        public void SetReportParametersAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters) {
            this.SetReportParametersAsync(BatchHeader, Report, Parameters, null);
        }
        
        /// <summary>
        /// Each operation keeps its own three cached delegates, so starting this call never builds
        /// delegates for another operation. The first call on a client creates them and later calls
        /// reuse them.
        /// </summary>
        public void SetReportParametersAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ReportParameter[] Parameters, object userState) {
            if ((this.onBeginSetReportParametersDelegate == null)) {
                this.onBeginSetReportParametersDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetReportParameters);
            }
            if ((this.onEndSetReportParametersDelegate == null)) {
                this.onEndSetReportParametersDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetReportParameters);
            }
            if ((this.onSetReportParametersCompletedDelegate == null)) {
                this.onSetReportParametersCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetReportParametersCompleted);
            }
            // The order BatchHeader, Report, Parameters must match the indices read in
            // OnBeginSetReportParameters.
            base.InvokeAsync(this.onBeginSetReportParametersDelegate, new object[] {
                        BatchHeader,
                        Report,
                        Parameters}, this.onEndSetReportParametersDelegate, this.onSetReportParametersCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Message-level call that creates a linked report. It forwards the request to the channel
        /// without changes.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateLinkedReportResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.CreateLinkedReport(C1.Win.ImportServices.ReportingService4.CreateLinkedReportRequest request) {
            return base.Channel.CreateLinkedReport(request);
        }
        
        /// <summary>
        /// Synchronous wrapper: BatchHeader, Report, Parent, Link and Properties are copied into a
        /// CreateLinkedReportRequest, and only the ServerInfoHeader comes back. Properties may be
        /// null or empty and is passed on as given.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader CreateLinkedReport(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Parent, string Link, C1.Win.ImportServices.ReportingService4.Property[] Properties) {
            C1.Win.ImportServices.ReportingService4.CreateLinkedReportRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateLinkedReportRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Parent = Parent;
            inValue.Link = Link;
            inValue.Properties = Properties;
            C1.Win.ImportServices.ReportingService4.CreateLinkedReportResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).CreateLinkedReport(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginCreateLinkedReport(C1.Win.ImportServices.ReportingService4.CreateLinkedReportRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateLinkedReport(request, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the request field by field, as CreateLinkedReport does, so the synchronous and
        /// asynchronous paths send the same message for the same arguments.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateLinkedReport(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Parent, string Link, C1.Win.ImportServices.ReportingService4.Property[] Properties, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.CreateLinkedReportRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateLinkedReportRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Parent = Parent;
            inValue.Link = Link;
            inValue.Properties = Properties;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginCreateLinkedReport(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Ends the message-level exchange. result must come from the matching begin call on this
        /// client.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateLinkedReportResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndCreateLinkedReport(System.IAsyncResult result) {
            return base.Channel.EndCreateLinkedReport(result);
        }
        
        /// <summary>
        /// Like the other set-style operations, the only output is the ServerInfoHeader.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndCreateLinkedReport(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.CreateLinkedReportResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndCreateLinkedReport(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Indices 0 to 4 hold BatchHeader, Report, Parent, Link and Properties. Report, Parent and
        /// Link are all strings, so swapping two of them in CreateLinkedReportAsync would still
        /// cast without error and would silently send the wrong values.
        /// </summary>
        private System.IAsyncResult OnBeginCreateLinkedReport(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            string Parent = ((string)(inValues[2]));
            string Link = ((string)(inValues[3]));
            C1.Win.ImportServices.ReportingService4.Property[] Properties = ((C1.Win.ImportServices.ReportingService4.Property[])(inValues[4]));
            return this.BeginCreateLinkedReport(BatchHeader, Report, Parent, Link, Properties, callback, asyncState);
        }
        
        /// <summary>
        /// Single-element result array; the header sits at index 0.
        /// </summary>
        private object[] OnEndCreateLinkedReport(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndCreateLinkedReport(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Forwards ClientBase's completion data to CreateLinkedReportCompleted only when a handler
        /// is attached.
        /// </summary>
        private void OnCreateLinkedReportCompleted(object state) {
            if ((this.CreateLinkedReportCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateLinkedReportCompleted(this, new CreateLinkedReportCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void CreateLinkedReportAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Parent, string Link, C1.Win.ImportServices.ReportingService4.Property[] Properties) {
            this.CreateLinkedReportAsync(BatchHeader, Report, Parent, Link, Properties, null);
        }
        
        /// <summary>
        /// Event-based entry point: it lazily caches the three adapter delegates and passes the
        /// five arguments positionally to InvokeAsync. Completion arrives through
        /// CreateLinkedReportCompleted.
        /// </summary>
        public void CreateLinkedReportAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Parent, string Link, C1.Win.ImportServices.ReportingService4.Property[] Properties, object userState) {
            if ((this.onBeginCreateLinkedReportDelegate == null)) {
                this.onBeginCreateLinkedReportDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateLinkedReport);
            }
            if ((this.onEndCreateLinkedReportDelegate == null)) {
                this.onEndCreateLinkedReportDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateLinkedReport);
            }
            if ((this.onCreateLinkedReportCompletedDelegate == null)) {
                this.onCreateLinkedReportCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateLinkedReportCompleted);
            }
            // The string slots Report, Parent and Link must stay in this order, because
            // OnBeginCreateLinkedReport reads them by index and a misplacement would not be caught
            // by a cast.
            base.InvokeAsync(this.onBeginCreateLinkedReportDelegate, new object[] {
                        BatchHeader,
                        Report,
                        Parent,
                        Link,
                        Properties}, this.onEndCreateLinkedReportDelegate, this.onCreateLinkedReportCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Message-level call that looks up a report's link. It forwards straight to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportLinkResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetReportLink(C1.Win.ImportServices.ReportingService4.GetReportLinkRequest request) {
            return base.Channel.GetReportLink(request);
        }
        
        /// <summary>
        /// Synchronous lookup: only Report is sent. The link comes back through the Link out
        /// argument, and the ServerInfoHeader is the return value.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetReportLink(string Report, out string Link) {
            C1.Win.ImportServices.ReportingService4.GetReportLinkRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportLinkRequest();
            inValue.Report = Report;
            C1.Win.ImportServices.ReportingService4.GetReportLinkResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetReportLink(inValue);
            Link = retVal.Link;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetReportLink(C1.Win.ImportServices.ReportingService4.GetReportLinkRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetReportLink(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin wrapper with Report as the only payload. The link itself is available only from
        /// EndGetReportLink.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetReportLink(string Report, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetReportLinkRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportLinkRequest();
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetReportLink(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportLinkResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetReportLink(System.IAsyncResult result) {
            return base.Channel.EndGetReportLink(result);
        }
        
        /// <summary>
        /// Unpacks the response so Link is set through the out argument and the header is returned,
        /// matching the synchronous GetReportLink.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetReportLink(System.IAsyncResult result, out string Link) {
            C1.Win.ImportServices.ReportingService4.GetReportLinkResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetReportLink(result);
            Link = retVal.Link;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// One-element input: index 0 is Report, as placed by GetReportLinkAsync.
        /// </summary>
        private System.IAsyncResult OnBeginGetReportLink(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginGetReportLink(Report, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter: Link goes at index 0 and the header at index 1. The local starts as null
        /// from GetDefaultValueForInitialization and is then overwritten by the out argument.
        /// </summary>
        private object[] OnEndGetReportLink(System.IAsyncResult result) {
            string Link = this.GetDefaultValueForInitialization<string>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetReportLink(result, out Link);
            return new object[] {
                    Link,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetReportLinkCompleted with the packed Link and header when a handler is
        /// attached.
        /// </summary>
        private void OnGetReportLinkCompleted(object state) {
            if ((this.GetReportLinkCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetReportLinkCompleted(this, new GetReportLinkCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void GetReportLinkAsync(string Report) {
            this.GetReportLinkAsync(Report, null);
        }
        
        /// <summary>
        /// Lazily creates and caches this operation's delegates, then starts the call through
        /// InvokeAsync and returns without waiting.
        /// </summary>
        public void GetReportLinkAsync(string Report, object userState) {
            if ((this.onBeginGetReportLinkDelegate == null)) {
                this.onBeginGetReportLinkDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetReportLink);
            }
            if ((this.onEndGetReportLinkDelegate == null)) {
                this.onEndGetReportLinkDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetReportLink);
            }
            if ((this.onGetReportLinkCompletedDelegate == null)) {
                this.onGetReportLinkCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetReportLinkCompleted);
            }
            base.InvokeAsync(this.onBeginGetReportLinkDelegate, new object[] {
                        Report}, this.onEndGetReportLinkDelegate, this.onGetReportLinkCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Message-level call that changes a report's link. It forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportLinkResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetReportLink(C1.Win.ImportServices.ReportingService4.SetReportLinkRequest request) {
            return base.Channel.SetReportLink(request);
        }
        
        /// <summary>
        /// Synchronous wrapper: BatchHeader, Report and Link form the request, and the returned
        /// header is the only output.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetReportLink(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Link) {
            C1.Win.ImportServices.ReportingService4.SetReportLinkRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportLinkRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Link = Link;
            C1.Win.ImportServices.ReportingService4.SetReportLinkResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetReportLink(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetReportLink(C1.Win.ImportServices.ReportingService4.SetReportLinkRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetReportLink(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin wrapper that builds the same request as SetReportLink. Finish the call with
        /// EndSetReportLink.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetReportLink(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Link, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetReportLinkRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportLinkRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Link = Link;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetReportLink(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportLinkResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetReportLink(System.IAsyncResult result) {
            return base.Channel.EndSetReportLink(result);
        }
        
        /// <summary>
        /// The response is reduced to its ServerInfoHeader.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetReportLink(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetReportLinkResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetReportLink(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 0 is BatchHeader, 1 Report and 2 Link. Report and Link are both strings, so only
        /// the order in SetReportLinkAsync keeps them from being swapped.
        /// </summary>
        private System.IAsyncResult OnBeginSetReportLink(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            string Link = ((string)(inValues[2]));
            return this.BeginSetReportLink(BatchHeader, Report, Link, callback, asyncState);
        }
        
        /// <summary>
        /// The header is the only element of the result array.
        /// </summary>
        private object[] OnEndSetReportLink(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetReportLink(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Fires SetReportLinkCompleted on the captured context; without a handler the outcome is
        /// dropped.
        /// </summary>
        private void OnSetReportLinkCompleted(object state) {
            if ((this.SetReportLinkCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetReportLinkCompleted(this, new SetReportLinkCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void SetReportLinkAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Link) {
            this.SetReportLinkAsync(BatchHeader, Report, Link, null);
        }
        
        /// <summary>
        /// Same lazy delegate setup as the other Async methods, followed by InvokeAsync with the
        /// three arguments in positional order.
        /// </summary>
        public void SetReportLinkAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, string Link, object userState) {
            if ((this.onBeginSetReportLinkDelegate == null)) {
                this.onBeginSetReportLinkDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetReportLink);
            }
            if ((this.onEndSetReportLinkDelegate == null)) {
                this.onEndSetReportLinkDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetReportLink);
            }
            if ((this.onSetReportLinkCompletedDelegate == null)) {
                this.onSetReportLinkCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetReportLinkCompleted);
            }
            // The order BatchHeader, Report, Link must match OnBeginSetReportLink's indices.
            base.InvokeAsync(this.onBeginSetReportLinkDelegate, new object[] {
                        BatchHeader,
                        Report,
                        Link}, this.onEndSetReportLinkDelegate, this.onSetReportLinkCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Message-level call that fetches a render resource. It forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetRenderResourceResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetRenderResource(C1.Win.ImportServices.ReportingService4.GetRenderResourceRequest request) {
            return base.Channel.GetRenderResource(request);
        }
        
        /// <summary>
        /// Synchronous wrapper: it sends only Format and DeviceInfo, with no report path in this
        /// request. The resource's bytes come back through Result and its MIME type through
        /// MimeType, with the ServerInfoHeader as the return value.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetRenderResource(string Format, string DeviceInfo, out byte[] Result, out string MimeType) {
            C1.Win.ImportServices.ReportingService4.GetRenderResourceRequest inValue = new C1.Win.ImportServices.ReportingService4.GetRenderResourceRequest();
            inValue.Format = Format;
            inValue.DeviceInfo = DeviceInfo;
            C1.Win.ImportServices.ReportingService4.GetRenderResourceResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetRenderResource(inValue);
            Result = retVal.Result;
            MimeType = retVal.MimeType;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetRenderResource(C1.Win.ImportServices.ReportingService4.GetRenderResourceRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetRenderResource(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin wrapper carrying Format and DeviceInfo. The bytes and MIME type come out of
        /// EndGetRenderResource.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetRenderResource(string Format, string DeviceInfo, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetRenderResourceRequest inValue = new C1.Win.ImportServices.ReportingService4.GetRenderResourceRequest();
            inValue.Format = Format;
            inValue.DeviceInfo = DeviceInfo;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetRenderResource(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetRenderResourceResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetRenderResource(System.IAsyncResult result) {
            return base.Channel.EndGetRenderResource(result);
        }
        
        /// <summary>
        /// The out argument Result1 receives the response's Result bytes, and MimeType receives its
        /// MIME type. The header is returned, as in the synchronous wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetRenderResource(System.IAsyncResult result, out byte[] Result1, out string MimeType) {
            C1.Win.ImportServices.ReportingService4.GetRenderResourceResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetRenderResource(result);
            Result1 = retVal.Result;
            MimeType = retVal.MimeType;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 0 is Format and 1 is DeviceInfo. Both are strings, so their order in
        /// GetRenderResourceAsync is what keeps them apart.
        /// </summary>
        private System.IAsyncResult OnBeginGetRenderResource(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Format = ((string)(inValues[0]));
            string DeviceInfo = ((string)(inValues[1]));
            return this.BeginGetRenderResource(Format, DeviceInfo, callback, asyncState);
        }
        
        /// <summary>
        /// Three-element result: Result bytes at index 0, MimeType at 1 and the header at 2. Out
        /// values come first and the header last, the same layout as the other operations that have
        /// outputs. Both locals start at their defaults and are overwritten by the out arguments.
        /// </summary>
        private object[] OnEndGetRenderResource(System.IAsyncResult result) {
            byte[] Result = this.GetDefaultValueForInitialization<byte[]>();
            string MimeType = this.GetDefaultValueForInitialization<string>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetRenderResource(result, out Result, out MimeType);
            return new object[] {
                    Result,
                    MimeType,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetRenderResourceCompleted with the three packed values when a handler is
        /// attached.
        /// </summary>
        private void OnGetRenderResourceCompleted(object state) {
            if ((this.GetRenderResourceCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetRenderResourceCompleted(this, new GetRenderResourceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void GetRenderResourceAsync(string Format, string DeviceInfo) {
            this.GetRenderResourceAsync(Format, DeviceInfo, null);
        }
        
        /// <summary>
        /// Caches this operation's delegates on first use, then starts the call. The bytes arrive
        /// only through GetRenderResourceCompleted.
        /// </summary>
        public void GetRenderResourceAsync(string Format, string DeviceInfo, object userState) {
            if ((this.onBeginGetRenderResourceDelegate == null)) {
                this.onBeginGetRenderResourceDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetRenderResource);
            }
            if ((this.onEndGetRenderResourceDelegate == null)) {
                this.onEndGetRenderResourceDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetRenderResource);
            }
            if ((this.onGetRenderResourceCompletedDelegate == null)) {
                this.onGetRenderResourceCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetRenderResourceCompleted);
            }
            // The order Format, DeviceInfo must match the indices read in
            // OnBeginGetRenderResource.
            base.InvokeAsync(this.onBeginGetRenderResourceDelegate, new object[] {
                        Format,
                        DeviceInfo}, this.onEndGetRenderResourceDelegate, this.onGetRenderResourceCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Message-level call that sets a report's execution options. It forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetExecutionOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetExecutionOptions(C1.Win.ImportServices.ReportingService4.SetExecutionOptionsRequest request) {
            return base.Channel.SetExecutionOptions(request);
        }
        
        /// <summary>
        /// Synchronous wrapper: BatchHeader, Report, the ExecutionSetting enum value and the Item
        /// schedule argument are copied into the request, and only the header is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetExecutionOptions(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            C1.Win.ImportServices.ReportingService4.SetExecutionOptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.SetExecutionOptionsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.ExecutionSetting = ExecutionSetting;
            inValue.Item = Item;
            C1.Win.ImportServices.ReportingService4.SetExecutionOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetExecutionOptions(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetExecutionOptions(C1.Win.ImportServices.ReportingService4.SetExecutionOptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetExecutionOptions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin wrapper that builds the same four-field request as SetExecutionOptions.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetExecutionOptions(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetExecutionOptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.SetExecutionOptionsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.ExecutionSetting = ExecutionSetting;
            inValue.Item = Item;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetExecutionOptions(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetExecutionOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetExecutionOptions(System.IAsyncResult result) {
            return base.Channel.EndSetExecutionOptions(result);
        }
        
        /// <summary>
        /// The only output is the ServerInfoHeader.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetExecutionOptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetExecutionOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetExecutionOptions(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter: 0 BatchHeader, 1 Report, 2 ExecutionSetting, 3 Item. Slot 2 is unboxed to
        /// ExecutionSettingEnum, so it must hold a boxed value of that enum; Item in slot 3 is a
        /// reference cast and lets null through.
        /// </summary>
        private System.IAsyncResult OnBeginSetExecutionOptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting = ((C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum)(inValues[2]));
            C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item = ((C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference)(inValues[3]));
            return this.BeginSetExecutionOptions(BatchHeader, Report, ExecutionSetting, Item, callback, asyncState);
        }
        
        /// <summary>
        /// The header is the only element, at index 0.
        /// </summary>
        private object[] OnEndSetExecutionOptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetExecutionOptions(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises SetExecutionOptionsCompleted when a handler is attached and otherwise drops the
        /// outcome.
        /// </summary>
        private void OnSetExecutionOptionsCompleted(object state) {
            if ((this.SetExecutionOptionsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetExecutionOptionsCompleted(this, new SetExecutionOptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state to the overload that takes userState, so the completion
        /// event's UserState is null.
        /// </summary>
        public void SetExecutionOptionsAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            this.SetExecutionOptionsAsync(BatchHeader, Report, ExecutionSetting, Item, null);
        }
    }
}
