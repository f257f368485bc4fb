/*
 * Client-side wrappers for the folder, report-definition and resource operations of a Reporting
 * Services 2005 SOAP endpoint, built on WCF's ClientBase. Each operation has layers that call one
 * another: an explicit interface member passes a request message straight to base.Channel; a
 * public synchronous member packs loose arguments into that request and unpacks the
 * ServerInfoHeader plus any out values; a Begin/End pair does the same over the IAsyncResult
 * pattern. The event-based XxxAsync methods hand their arguments as an object[] to
 * ClientBase.InvokeAsync, which calls OnBeginXxx to unpack them, OnEndXxx to pack the results, and
 * then OnXxxCompleted, which raises the XxxCompleted event. The delegate fields used by
 * InvokeAsync are created on first use and reused. The index order of each argument array has to
 * match the casts in the matching OnBegin method.
 */
#pragma warning disable 1591

namespace C1.Win.ImportServices.ReportingService4 {
    
    
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        
        /// <summary>
        /// Starts GetItemType with the event-based pattern; the outcome arrives through the
        /// completion callback, and userState comes back unchanged in the event args so a caller
        /// can tell overlapping calls apart.
        /// </summary>
        public void GetItemTypeAsync(string Item, object userState) {
            // The three delegate fields are built once per client instance on the first call and
            // reused by later calls, so repeated calls allocate no new delegates.
            if ((this.onBeginGetItemTypeDelegate == null)) {
                this.onBeginGetItemTypeDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetItemType);
            }
            if ((this.onEndGetItemTypeDelegate == null)) {
                this.onEndGetItemTypeDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetItemType);
            }
            if ((this.onGetItemTypeCompletedDelegate == null)) {
                this.onGetItemTypeCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetItemTypeCompleted);
            }
            // InvokeAsync calls the begin delegate with this one-element array, so Item must stay
            // at index 0 to match what the begin handler reads.
            base.InvokeAsync(this.onBeginGetItemTypeDelegate, new object[] {
                        Item}, this.onEndGetItemTypeDelegate, this.onGetItemTypeCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member: it can be reached only through a ReportingService2005Soap
        /// reference, which keeps the message-contract overload out of the class's public surface;
        /// it forwards the request unchanged to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateFolderResponse ReportingService2005Soap.CreateFolder(CreateFolderRequest request) {
            return base.Channel.CreateFolder(request);
        }
        
        /// <summary>
        /// Synchronous CreateFolder with loose arguments: it copies each argument into a
        /// CreateFolderRequest, sends it, and returns just the response's ServerInfoHeader.
        /// </summary>
        public ServerInfoHeader CreateFolder(BatchHeader BatchHeader, string Folder, string Parent, Property[] Properties) {
            CreateFolderRequest inValue = new CreateFolderRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Folder = Folder;
            inValue.Parent = Parent;
            inValue.Properties = Properties;
            // The cast to the interface is needed because the message-level CreateFolder is
            // implemented explicitly; without it the call would resolve to this public overload's
            // signature and not compile.
            CreateFolderResponse retVal = ((ReportingService2005Soap)(this)).CreateFolder(inValue);
            // CreateFolderResponse carries nothing else that this wrapper exposes, so the header
            // is the whole result.
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begins the message-level call on the channel; the IAsyncResult it returns must later be
        /// passed to EndCreateFolder on this same client.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateFolder(CreateFolderRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateFolder(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern counterpart of the synchronous CreateFolder: it builds the same request,
        /// and callback and asyncState pass through untouched to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateFolder(BatchHeader BatchHeader, string Folder, string Parent, Property[] Properties, System.AsyncCallback callback, object asyncState) {
            CreateFolderRequest inValue = new CreateFolderRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Folder = Folder;
            inValue.Parent = Parent;
            inValue.Properties = Properties;
            // Routes through the explicit interface member so the channel always receives a fully
            // built CreateFolderRequest.
            return ((ReportingService2005Soap)(this)).BeginCreateFolder(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call started by BeginCreateFolder; any fault from the service
        /// surfaces here rather than at Begin time.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateFolderResponse ReportingService2005Soap.EndCreateFolder(System.IAsyncResult result) {
            return base.Channel.EndCreateFolder(result);
        }
        
        /// <summary>
        /// Finishes the call and strips the response down to its ServerInfoHeader, mirroring the
        /// synchronous wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateFolder(System.IAsyncResult result) {
            CreateFolderResponse retVal = ((ReportingService2005Soap)(this)).EndCreateFolder(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin handler for InvokeAsync: unpacks the argument array built by CreateFolderAsync by
        /// position, 0 header, 1 folder name, 2 parent, 3 properties; a reordered array fails these
        /// casts with InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginCreateFolder(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Folder = ((string)(inValues[1]));
            string Parent = ((string)(inValues[2]));
            Property[] Properties = ((Property[])(inValues[3]));
            return this.BeginCreateFolder(BatchHeader, Folder, Parent, Properties, callback, asyncState);
        }
        
        /// <summary>
        /// End handler for InvokeAsync: the single-element array it returns becomes Results in the
        /// completion event args, so the header sits at index 0.
        /// </summary>
        private object[] OnEndCreateFolder(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndCreateFolder(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Runs after InvokeAsync finishes, on the context captured when the call started; if
        /// nobody is subscribed to CreateFolderCompleted the result and any error are dropped.
        /// </summary>
        private void OnCreateFolderCompleted(object state) {
            if ((this.CreateFolderCompleted != null)) {
                // The state object is the InvokeAsyncCompletedEventArgs built by ClientBase; its
                // Results, Error, Cancelled and UserState are copied into the operation-specific
                // args.
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateFolderCompleted(this, new CreateFolderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void CreateFolderAsync(BatchHeader BatchHeader, string Folder, string Parent, Property[] Properties) {
            this.CreateFolderAsync(BatchHeader, Folder, Parent, Properties, null);
        }
        
        /// <summary>
        /// Event-based CreateFolder: it returns at once, and the outcome is reported through
        /// CreateFolderCompleted, with a failure carried in the event args' Error instead of being
        /// thrown to this caller.
        /// </summary>
        public void CreateFolderAsync(BatchHeader BatchHeader, string Folder, string Parent, Property[] Properties, object userState) {
            if ((this.onBeginCreateFolderDelegate == null)) {
                this.onBeginCreateFolderDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateFolder);
            }
            if ((this.onEndCreateFolderDelegate == null)) {
                this.onEndCreateFolderDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateFolder);
            }
            if ((this.onCreateFolderCompletedDelegate == null)) {
                this.onCreateFolderCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateFolderCompleted);
            }
            // The array order here, header, folder, parent, properties, is the contract
            // OnBeginCreateFolder reads back by index.
            base.InvokeAsync(this.onBeginCreateFolderDelegate, new object[] {
                        BatchHeader,
                        Folder,
                        Parent,
                        Properties}, this.onEndCreateFolderDelegate, this.onCreateFolderCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that sends a CreateReportRequest message unchanged to the
        /// channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateReportResponse ReportingService2005Soap.CreateReport(CreateReportRequest request) {
            return base.Channel.CreateReport(request);
        }
        
        /// <summary>
        /// Synchronous CreateReport: packs the report name, parent path, overwrite flag, definition
        /// bytes and properties into one request and splits the response into a returned header and
        /// an out array of warnings.
        /// </summary>
        public ServerInfoHeader CreateReport(BatchHeader BatchHeader, string Report, string Parent, bool Overwrite, byte[] Definition, Property[] Properties, out Warning[] Warnings) {
            CreateReportRequest inValue = new CreateReportRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Parent = Parent;
            inValue.Overwrite = Overwrite;
            inValue.Definition = Definition;
            inValue.Properties = Properties;
            CreateReportResponse retVal = ((ReportingService2005Soap)(this)).CreateReport(inValue);
            // Warnings is assigned from whatever the response carries, so callers should be ready
            // for a null array when the service sends none.
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the message-level CreateReport on the channel with the caller's callback and
        /// state.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateReport(CreateReportRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateReport(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern CreateReport; the request is built exactly as in the synchronous method,
        /// so both paths send identical messages for identical arguments.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateReport(BatchHeader BatchHeader, string Report, string Parent, bool Overwrite, byte[] Definition, Property[] Properties, System.AsyncCallback callback, object asyncState) {
            CreateReportRequest inValue = new CreateReportRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Parent = Parent;
            inValue.Overwrite = Overwrite;
            inValue.Definition = Definition;
            inValue.Properties = Properties;
            return ((ReportingService2005Soap)(this)).BeginCreateReport(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel's CreateReport and returns the raw response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateReportResponse ReportingService2005Soap.EndCreateReport(System.IAsyncResult result) {
            return base.Channel.EndCreateReport(result);
        }
        
        /// <summary>
        /// Ends CreateReport and unpacks the response: warnings go out through the parameter and
        /// the header is returned.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateReport(System.IAsyncResult result, out Warning[] Warnings) {
            CreateReportResponse retVal = ((ReportingService2005Soap)(this)).EndCreateReport(result);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Unpacks six positional arguments; for example CreateReportAsync(b, "Sales", "/Finance",
        /// true, bytes, props) yields an array whose index 3 unboxes to true for Overwrite.
        /// </summary>
        private System.IAsyncResult OnBeginCreateReport(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            string Parent = ((string)(inValues[2]));
            // Unboxing requires index 3 to hold a boxed bool; a null or any other type there
            // throws instead of defaulting to false.
            bool Overwrite = ((bool)(inValues[3]));
            byte[] Definition = ((byte[])(inValues[4]));
            Property[] Properties = ((Property[])(inValues[5]));
            return this.BeginCreateReport(BatchHeader, Report, Parent, Overwrite, Definition, Properties, callback, asyncState);
        }
        
        /// <summary>
        /// End handler for the event-based CreateReport; it turns the out parameter and the return
        /// value into one result array.
        /// </summary>
        private object[] OnEndCreateReport(System.IAsyncResult result) {
            // The out variable needs a value before the call; GetDefaultValueForInitialization
            // gives default(T), which here is null and is overwritten by EndCreateReport.
            Warning[] Warnings = this.GetDefaultValueForInitialization<Warning[]>();
            ServerInfoHeader retVal = this.EndCreateReport(result, out Warnings);
            // Order matters: Warnings at index 0 and the header at index 1 are the positions
            // CreateReportCompletedEventArgs receives through Results.
            return new object[] {
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Raises CreateReportCompleted with the packed results; with no subscriber, the call's
        /// outcome is discarded.
        /// </summary>
        private void OnCreateReportCompleted(object state) {
            if ((this.CreateReportCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateReportCompleted(this, new CreateReportCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void CreateReportAsync(BatchHeader BatchHeader, string Report, string Parent, bool Overwrite, byte[] Definition, Property[] Properties) {
            this.CreateReportAsync(BatchHeader, Report, Parent, Overwrite, Definition, Properties, null);
        }
        
        /// <summary>
        /// Event-based CreateReport: it lazily creates its three delegates, then hands the six
        /// arguments to InvokeAsync and returns without waiting.
        /// </summary>
        public void CreateReportAsync(BatchHeader BatchHeader, string Report, string Parent, bool Overwrite, byte[] Definition, Property[] Properties, object userState) {
            if ((this.onBeginCreateReportDelegate == null)) {
                this.onBeginCreateReportDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateReport);
            }
            if ((this.onEndCreateReportDelegate == null)) {
                this.onEndCreateReportDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateReport);
            }
            if ((this.onCreateReportCompletedDelegate == null)) {
                this.onCreateReportCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateReportCompleted);
            }
            // Array order header, report, parent, overwrite, definition, properties must match
            // OnBeginCreateReport's indexes 0 through 5.
            base.InvokeAsync(this.onBeginCreateReportDelegate, new object[] {
                        BatchHeader,
                        Report,
                        Parent,
                        Overwrite,
                        Definition,
                        Properties}, this.onEndCreateReportDelegate, this.onCreateReportCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit interface member forwarding a GetReportDefinitionRequest message to the
        /// channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetReportDefinitionResponse ReportingService2005Soap.GetReportDefinition(GetReportDefinitionRequest request) {
            return base.Channel.GetReportDefinition(request);
        }
        
        /// <summary>
        /// Synchronous fetch of a report definition: only the report path goes in, and the
        /// definition bytes come back through the out parameter beside the returned header.
        /// </summary>
        public ServerInfoHeader GetReportDefinition(string Report, out byte[] Definition) {
            GetReportDefinitionRequest inValue = new GetReportDefinitionRequest();
            inValue.Report = Report;
            GetReportDefinitionResponse retVal = ((ReportingService2005Soap)(this)).GetReportDefinition(inValue);
            // The byte array is taken directly from the response object; the wrapper does not copy
            // or inspect it.
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the message-level GetReportDefinition on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetReportDefinition(GetReportDefinitionRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetReportDefinition(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern fetch that needs no batch header; it wraps just the report path in a
        /// request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetReportDefinition(string Report, System.AsyncCallback callback, object asyncState) {
            GetReportDefinitionRequest inValue = new GetReportDefinitionRequest();
            inValue.Report = Report;
            return ((ReportingService2005Soap)(this)).BeginGetReportDefinition(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call and returns the raw GetReportDefinitionResponse.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetReportDefinitionResponse ReportingService2005Soap.EndGetReportDefinition(System.IAsyncResult result) {
            return base.Channel.EndGetReportDefinition(result);
        }
        
        /// <summary>
        /// Ends the fetch and splits the response into out definition bytes and the returned
        /// header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetReportDefinition(System.IAsyncResult result, out byte[] Definition) {
            GetReportDefinitionResponse retVal = ((ReportingService2005Soap)(this)).EndGetReportDefinition(result);
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// The argument array for this operation holds one element, the report path at index 0.
        /// </summary>
        private System.IAsyncResult OnBeginGetReportDefinition(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginGetReportDefinition(Report, callback, asyncState);
        }
        
        /// <summary>
        /// Packs the fetched definition and header for the completion event.
        /// </summary>
        private object[] OnEndGetReportDefinition(System.IAsyncResult result) {
            // Initialised to default(byte[]), which is null, only to satisfy definite assignment
            // before the out call.
            byte[] Definition = this.GetDefaultValueForInitialization<byte[]>();
            ServerInfoHeader retVal = this.EndGetReportDefinition(result, out Definition);
            return new object[] {
                    Definition,
                    retVal};
        }
        
        /// <summary>
        /// Forwards the finished fetch to GetReportDefinitionCompleted subscribers; Results holds
        /// the definition at index 0 and the header at index 1.
        /// </summary>
        private void OnGetReportDefinitionCompleted(object state) {
            if ((this.GetReportDefinitionCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetReportDefinitionCompleted(this, new GetReportDefinitionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void GetReportDefinitionAsync(string Report) {
            this.GetReportDefinitionAsync(Report, null);
        }
        
        /// <summary>
        /// Event-based definition fetch; the three delegates are created on the first call and
        /// reused afterwards.
        /// </summary>
        public void GetReportDefinitionAsync(string Report, object userState) {
            if ((this.onBeginGetReportDefinitionDelegate == null)) {
                this.onBeginGetReportDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetReportDefinition);
            }
            if ((this.onEndGetReportDefinitionDelegate == null)) {
                this.onEndGetReportDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetReportDefinition);
            }
            if ((this.onGetReportDefinitionCompletedDelegate == null)) {
                this.onGetReportDefinitionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetReportDefinitionCompleted);
            }
            base.InvokeAsync(this.onBeginGetReportDefinitionDelegate, new object[] {
                        Report}, this.onEndGetReportDefinitionDelegate, this.onGetReportDefinitionCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member forwarding a SetReportDefinitionRequest message to the
        /// channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetReportDefinitionResponse ReportingService2005Soap.SetReportDefinition(SetReportDefinitionRequest request) {
            return base.Channel.SetReportDefinition(request);
        }
        
        /// <summary>
        /// Synchronous replacement of an existing report's definition: takes the batch header,
        /// report path and new bytes, and returns the header with any warnings in the out
        /// parameter.
        /// </summary>
        public ServerInfoHeader SetReportDefinition(BatchHeader BatchHeader, string Report, byte[] Definition, out Warning[] Warnings) {
            SetReportDefinitionRequest inValue = new SetReportDefinitionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Definition = Definition;
            SetReportDefinitionResponse retVal = ((ReportingService2005Soap)(this)).SetReportDefinition(inValue);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the message-level SetReportDefinition on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetReportDefinition(SetReportDefinitionRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetReportDefinition(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern SetReportDefinition; it builds the same three-field request as the
        /// synchronous method.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetReportDefinition(BatchHeader BatchHeader, string Report, byte[] Definition, System.AsyncCallback callback, object asyncState) {
            SetReportDefinitionRequest inValue = new SetReportDefinitionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.Definition = Definition;
            return ((ReportingService2005Soap)(this)).BeginSetReportDefinition(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call and returns the raw response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetReportDefinitionResponse ReportingService2005Soap.EndSetReportDefinition(System.IAsyncResult result) {
            return base.Channel.EndSetReportDefinition(result);
        }
        
        /// <summary>
        /// Ends the call and exposes Warnings through the out parameter, with the header as the
        /// return value.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetReportDefinition(System.IAsyncResult result, out Warning[] Warnings) {
            SetReportDefinitionResponse retVal = ((ReportingService2005Soap)(this)).EndSetReportDefinition(result);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads header, report path and definition from indexes 0, 1 and 2 of the array built by
        /// SetReportDefinitionAsync.
        /// </summary>
        private System.IAsyncResult OnBeginSetReportDefinition(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            byte[] Definition = ((byte[])(inValues[2]));
            return this.BeginSetReportDefinition(BatchHeader, Report, Definition, callback, asyncState);
        }
        
        /// <summary>
        /// Packs Warnings at index 0 and the header at index 1, the same layout OnEndCreateReport
        /// uses.
        /// </summary>
        private object[] OnEndSetReportDefinition(System.IAsyncResult result) {
            Warning[] Warnings = this.GetDefaultValueForInitialization<Warning[]>();
            ServerInfoHeader retVal = this.EndSetReportDefinition(result, out Warnings);
            return new object[] {
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Raises SetReportDefinitionCompleted from the ClientBase completion state, skipping the
        /// work when there is no subscriber.
        /// </summary>
        private void OnSetReportDefinitionCompleted(object state) {
            if ((this.SetReportDefinitionCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetReportDefinitionCompleted(this, new SetReportDefinitionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void SetReportDefinitionAsync(BatchHeader BatchHeader, string Report, byte[] Definition) {
            this.SetReportDefinitionAsync(BatchHeader, Report, Definition, null);
        }
        
        /// <summary>
        /// Event-based SetReportDefinition; it returns immediately and reports through
        /// SetReportDefinitionCompleted.
        /// </summary>
        public void SetReportDefinitionAsync(BatchHeader BatchHeader, string Report, byte[] Definition, object userState) {
            if ((this.onBeginSetReportDefinitionDelegate == null)) {
                this.onBeginSetReportDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetReportDefinition);
            }
            if ((this.onEndSetReportDefinitionDelegate == null)) {
                this.onEndSetReportDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetReportDefinition);
            }
            if ((this.onSetReportDefinitionCompletedDelegate == null)) {
                this.onSetReportDefinitionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetReportDefinitionCompleted);
            }
            base.InvokeAsync(this.onBeginSetReportDefinitionDelegate, new object[] {
                        BatchHeader,
                        Report,
                        Definition}, this.onEndSetReportDefinitionDelegate, this.onSetReportDefinitionCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member forwarding a CreateResourceRequest message to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateResourceResponse ReportingService2005Soap.CreateResource(CreateResourceRequest request) {
            return base.Channel.CreateResource(request);
        }
        
        /// <summary>
        /// Synchronous CreateResource: packs the name, parent, overwrite flag, content bytes, MIME
        /// type and properties into a request; the response yields only a ServerInfoHeader, so
        /// there is no out value.
        /// </summary>
        public ServerInfoHeader CreateResource(BatchHeader BatchHeader, string Resource, string Parent, bool Overwrite, byte[] Contents, string MimeType, Property[] Properties) {
            CreateResourceRequest inValue = new CreateResourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Resource = Resource;
            inValue.Parent = Parent;
            inValue.Overwrite = Overwrite;
            inValue.Contents = Contents;
            inValue.MimeType = MimeType;
            inValue.Properties = Properties;
            CreateResourceResponse retVal = ((ReportingService2005Soap)(this)).CreateResource(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the message-level CreateResource on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateResource(CreateResourceRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateResource(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern CreateResource with the same seven request fields as the synchronous
        /// method, plus callback and state.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateResource(BatchHeader BatchHeader, string Resource, string Parent, bool Overwrite, byte[] Contents, string MimeType, Property[] Properties, System.AsyncCallback callback, object asyncState) {
            CreateResourceRequest inValue = new CreateResourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Resource = Resource;
            inValue.Parent = Parent;
            inValue.Overwrite = Overwrite;
            inValue.Contents = Contents;
            inValue.MimeType = MimeType;
            inValue.Properties = Properties;
            return ((ReportingService2005Soap)(this)).BeginCreateResource(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call and returns the raw CreateResourceResponse.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateResourceResponse ReportingService2005Soap.EndCreateResource(System.IAsyncResult result) {
            return base.Channel.EndCreateResource(result);
        }
        
        /// <summary>
        /// Ends the call and returns just the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateResource(System.IAsyncResult result) {
            CreateResourceResponse retVal = ((ReportingService2005Soap)(this)).EndCreateResource(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Seven positional arguments; Contents is index 4 and MimeType index 5, so swapping them
        /// in the array fails the byte[] cast at index 4.
        /// </summary>
        private System.IAsyncResult OnBeginCreateResource(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Resource = ((string)(inValues[1]));
            string Parent = ((string)(inValues[2]));
            // As with CreateReport, index 3 must hold a boxed bool or the unboxing throws.
            bool Overwrite = ((bool)(inValues[3]));
            byte[] Contents = ((byte[])(inValues[4]));
            string MimeType = ((string)(inValues[5]));
            Property[] Properties = ((Property[])(inValues[6]));
            return this.BeginCreateResource(BatchHeader, Resource, Parent, Overwrite, Contents, MimeType, Properties, callback, asyncState);
        }
        
        /// <summary>
        /// Results for this operation contain the header alone at index 0.
        /// </summary>
        private object[] OnEndCreateResource(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndCreateResource(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises CreateResourceCompleted when anyone is subscribed.
        /// </summary>
        private void OnCreateResourceCompleted(object state) {
            if ((this.CreateResourceCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateResourceCompleted(this, new CreateResourceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void CreateResourceAsync(BatchHeader BatchHeader, string Resource, string Parent, bool Overwrite, byte[] Contents, string MimeType, Property[] Properties) {
            this.CreateResourceAsync(BatchHeader, Resource, Parent, Overwrite, Contents, MimeType, Properties, null);
        }
        
        /// <summary>
        /// Event-based CreateResource; the argument array built below is the only channel between
        /// this method and OnBeginCreateResource.
        /// </summary>
        public void CreateResourceAsync(BatchHeader BatchHeader, string Resource, string Parent, bool Overwrite, byte[] Contents, string MimeType, Property[] Properties, object userState) {
            if ((this.onBeginCreateResourceDelegate == null)) {
                this.onBeginCreateResourceDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateResource);
            }
            if ((this.onEndCreateResourceDelegate == null)) {
                this.onEndCreateResourceDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateResource);
            }
            if ((this.onCreateResourceCompletedDelegate == null)) {
                this.onCreateResourceCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateResourceCompleted);
            }
            // Order header, resource, parent, overwrite, contents, MIME type, properties matches
            // OnBeginCreateResource's indexes 0 through 6.
            base.InvokeAsync(this.onBeginCreateResourceDelegate, new object[] {
                        BatchHeader,
                        Resource,
                        Parent,
                        Overwrite,
                        Contents,
                        MimeType,
                        Properties}, this.onEndCreateResourceDelegate, this.onCreateResourceCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member forwarding a SetResourceContentsRequest message to the
        /// channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetResourceContentsResponse ReportingService2005Soap.SetResourceContents(SetResourceContentsRequest request) {
            return base.Channel.SetResourceContents(request);
        }
        
        /// <summary>
        /// Synchronous replacement of a resource's bytes and MIME type; the response yields only
        /// the header.
        /// </summary>
        public ServerInfoHeader SetResourceContents(BatchHeader BatchHeader, string Resource, byte[] Contents, string MimeType) {
            SetResourceContentsRequest inValue = new SetResourceContentsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Resource = Resource;
            inValue.Contents = Contents;
            inValue.MimeType = MimeType;
            SetResourceContentsResponse retVal = ((ReportingService2005Soap)(this)).SetResourceContents(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the message-level SetResourceContents on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetResourceContents(SetResourceContentsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetResourceContents(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern SetResourceContents, building the same four-field request as the
        /// synchronous method.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetResourceContents(BatchHeader BatchHeader, string Resource, byte[] Contents, string MimeType, System.AsyncCallback callback, object asyncState) {
            SetResourceContentsRequest inValue = new SetResourceContentsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Resource = Resource;
            inValue.Contents = Contents;
            inValue.MimeType = MimeType;
            return ((ReportingService2005Soap)(this)).BeginSetResourceContents(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call and returns the raw response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetResourceContentsResponse ReportingService2005Soap.EndSetResourceContents(System.IAsyncResult result) {
            return base.Channel.EndSetResourceContents(result);
        }
        
        /// <summary>
        /// Ends the call and returns the header, which is the response's only exposed value.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetResourceContents(System.IAsyncResult result) {
            SetResourceContentsResponse retVal = ((ReportingService2005Soap)(this)).EndSetResourceContents(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads header, resource path, contents and MIME type from indexes 0 to 3 of the array
        /// built by SetResourceContentsAsync.
        /// </summary>
        private System.IAsyncResult OnBeginSetResourceContents(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Resource = ((string)(inValues[1]));
            byte[] Contents = ((byte[])(inValues[2]));
            string MimeType = ((string)(inValues[3]));
            return this.BeginSetResourceContents(BatchHeader, Resource, Contents, MimeType, callback, asyncState);
        }
        
        /// <summary>
        /// Results hold the header alone at index 0.
        /// </summary>
        private object[] OnEndSetResourceContents(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndSetResourceContents(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises SetResourceContentsCompleted from the ClientBase completion state when a handler
        /// is attached.
        /// </summary>
        private void OnSetResourceContentsCompleted(object state) {
            if ((this.SetResourceContentsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetResourceContentsCompleted(this, new SetResourceContentsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void SetResourceContentsAsync(BatchHeader BatchHeader, string Resource, byte[] Contents, string MimeType) {
            this.SetResourceContentsAsync(BatchHeader, Resource, Contents, MimeType, null);
        }
        
        /// <summary>
        /// Event-based SetResourceContents; it creates its delegates on the first call, then queues
        /// the operation through InvokeAsync.
        /// </summary>
        public void SetResourceContentsAsync(BatchHeader BatchHeader, string Resource, byte[] Contents, string MimeType, object userState) {
            if ((this.onBeginSetResourceContentsDelegate == null)) {
                this.onBeginSetResourceContentsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetResourceContents);
            }
            if ((this.onEndSetResourceContentsDelegate == null)) {
                this.onEndSetResourceContentsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetResourceContents);
            }
            if ((this.onSetResourceContentsCompletedDelegate == null)) {
                this.onSetResourceContentsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetResourceContentsCompleted);
            }
            base.InvokeAsync(this.onBeginSetResourceContentsDelegate, new object[] {
                        BatchHeader,
                        Resource,
                        Contents,
                        MimeType}, this.onEndSetResourceContentsDelegate, this.onSetResourceContentsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member forwarding a GetResourceContentsRequest message to the
        /// channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetResourceContentsResponse ReportingService2005Soap.GetResourceContents(GetResourceContentsRequest request) {
            return base.Channel.GetResourceContents(request);
        }
        
        /// <summary>
        /// Synchronous resource fetch: one input path, two out values (content bytes and MIME type)
        /// and the header as the return value.
        /// </summary>
        public ServerInfoHeader GetResourceContents(string Resource, out byte[] Contents, out string MimeType) {
            GetResourceContentsRequest inValue = new GetResourceContentsRequest();
            inValue.Resource = Resource;
            GetResourceContentsResponse retVal = ((ReportingService2005Soap)(this)).GetResourceContents(inValue);
            Contents = retVal.Contents;
            MimeType = retVal.MimeType;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the message-level GetResourceContents on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetResourceContents(GetResourceContentsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetResourceContents(request, callback, asyncState);
        }
        
        /// <summary>
        /// Async-pattern fetch that wraps just the resource path; no batch header is sent for this
        /// read.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetResourceContents(string Resource, System.AsyncCallback callback, object asyncState) {
            GetResourceContentsRequest inValue = new GetResourceContentsRequest();
            inValue.Resource = Resource;
            return ((ReportingService2005Soap)(this)).BeginGetResourceContents(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call and returns the raw response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetResourceContentsResponse ReportingService2005Soap.EndGetResourceContents(System.IAsyncResult result) {
            return base.Channel.EndGetResourceContents(result);
        }
        
        /// <summary>
        /// Ends the fetch and splits the response into the two out values and the returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetResourceContents(System.IAsyncResult result, out byte[] Contents, out string MimeType) {
            GetResourceContentsResponse retVal = ((ReportingService2005Soap)(this)).EndGetResourceContents(result);
            Contents = retVal.Contents;
            MimeType = retVal.MimeType;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// The argument array holds one element, the resource path at index 0.
        /// </summary>
        private System.IAsyncResult OnBeginGetResourceContents(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Resource = ((string)(inValues[0]));
            return this.BeginGetResourceContents(Resource, callback, asyncState);
        }
        
        /// <summary>
        /// Packs the two out values and the header for the completion event.
        /// </summary>
        private object[] OnEndGetResourceContents(System.IAsyncResult result) {
            byte[] Contents = this.GetDefaultValueForInitialization<byte[]>();
            // Both out variables start as default(T), null for byte[] and string, and are
            // overwritten by EndGetResourceContents.
            string MimeType = this.GetDefaultValueForInitialization<string>();
            ServerInfoHeader retVal = this.EndGetResourceContents(result, out Contents, out MimeType);
            // Result layout is Contents at 0, MimeType at 1 and header at 2, three slots where the
            // other fetch operations use two.
            return new object[] {
                    Contents,
                    MimeType,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetResourceContentsCompleted with the three-element result array when a
        /// subscriber exists.
        /// </summary>
        private void OnGetResourceContentsCompleted(object state) {
            if ((this.GetResourceContentsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetResourceContentsCompleted(this, new GetResourceContentsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that forwards with a null userState to the two-argument
        /// GetResourceContentsAsync.
        /// </summary>
        public void GetResourceContentsAsync(string Resource) {
            this.GetResourceContentsAsync(Resource, null);
        }
    }
}
#pragma warning restore 1591
