/*
 * Wraps a set of SOAP operations on data sources and item data sources in a WCF client, each in up
 * to three calling styles: blocking, Begin/End pairs, and event-based XxxAsync methods. The
 * blocking and Begin methods take flat parameters and pack them into a request message object.
 * That object goes through an explicit interface implementation to base.Channel, and the End
 * methods unpack the response. For the event-based style, XxxAsync caches three delegates per
 * operation and hands them to ClientBase.InvokeAsync. InvokeAsync calls the OnBeginXxx and
 * OnEndXxx adapters and posts OnXxxCompleted, which raises the public Completed event with the
 * unpacked results.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        
        /// <summary>
        /// Explicit interface members, like this one, are reachable only through a
        /// ReportingService2005Soap reference. They pass the request object straight to the channel
        /// proxy that ClientBase built, so this is the single point where CreateDataSource actually
        /// leaves the process. EditorBrowsable Advanced only hides the member from IntelliSense in
        /// its default view and has no runtime effect.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateDataSource(CreateDataSourceRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateDataSource(request, callback, asyncState);
        }
        
        /// <summary>
        /// Flat-parameter entry point for the Begin/End style. The caller must later pass the
        /// returned IAsyncResult to EndCreateDataSource on this same client to collect the outcome
        /// or any fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateDataSource(BatchHeader BatchHeader, string DataSource, string Parent, bool Overwrite, DataSourceDefinition Definition, Property[] Properties, System.AsyncCallback callback, object asyncState) {
            // Each argument is copied by reference into a fresh request object, so arrays such as
            // Properties are shared with the caller rather than cloned before being serialized.
            CreateDataSourceRequest inValue = new CreateDataSourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            inValue.Parent = Parent;
            inValue.Overwrite = Overwrite;
            inValue.Definition = Definition;
            inValue.Properties = Properties;
            // The cast to the interface is needed because the request-taking BeginCreateDataSource
            // exists only as an explicit implementation. Without the cast, overload resolution
            // could not reach it from a CreateDataSourceRequest argument.
            return ((ReportingService2005Soap)(this)).BeginCreateDataSource(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level call. A SOAP fault or transport error from the server is
        /// thrown here, not from the Begin call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateDataSourceResponse ReportingService2005Soap.EndCreateDataSource(System.IAsyncResult result) {
            return base.Channel.EndCreateDataSource(result);
        }
        
        /// <summary>
        /// The only value callers get back from a create is the ServerInfoHeader carried on the
        /// response message, so the rest of the response object is discarded.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateDataSource(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndCreateDataSource(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Adapter with the BeginOperationDelegate shape that InvokeAsync expects. It unpacks the
        /// object[] built in CreateDataSourceAsync by position, so indexes 0 to 5 must stay in
        /// exactly the order that array literal lists them: BatchHeader, DataSource, Parent,
        /// Overwrite, Definition, Properties.
        /// </summary>
        private System.IAsyncResult OnBeginCreateDataSource(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader inValue0 = ((BatchHeader)(inValues[0]));
            string inValue1 = ((string)(inValues[1]));
            string inValue2 = ((string)(inValues[2]));
            // Overwrite travels boxed in the object[], so this is an unboxing cast. If the packing
            // order ever changed and, say, a string landed at index 3, it would throw
            // InvalidCastException.
            bool inValue3 = ((bool)(inValues[3]));
            DataSourceDefinition inValue4 = ((DataSourceDefinition)(inValues[4]));
            Property[] inValue5 = ((Property[])(inValues[5]));
            return this.BeginCreateDataSource(inValue0, inValue1, inValue2, inValue3, inValue4, inValue5, callback, asyncState);
        }
        
        /// <summary>
        /// Adapter for EndOperationDelegate. InvokeAsync stores the returned array as the Results
        /// of the completion, so the single ServerInfoHeader sits at index 0 for
        /// CreateDataSourceCompletedEventArgs to read.
        /// </summary>
        private object[] OnEndCreateDataSource(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndCreateDataSource(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Runs as the SendOrPostCallback that InvokeAsync posts through the captured
        /// synchronization context. In a WinForms app that means the handler runs on the thread
        /// that started the call.
        /// </summary>
        private void OnCreateDataSourceCompleted(object state) {
            // With no subscriber, the posted completion is simply dropped, and so are any results
            // or error.
            if ((this.CreateDataSourceCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                // Results, Error, Cancelled and UserState are copied unchanged. When the End step
                // threw, InvokeAsync reports the exception through Error instead of letting it
                // reach the caller of CreateDataSourceAsync.
                this.CreateDataSourceCompleted(this, new CreateDataSourceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState, so handlers cannot tell concurrent
        /// CreateDataSource calls apart by their UserState.
        /// </summary>
        public void CreateDataSourceAsync(BatchHeader BatchHeader, string DataSource, string Parent, bool Overwrite, DataSourceDefinition Definition, Property[] Properties) {
            this.CreateDataSourceAsync(BatchHeader, DataSource, Parent, Overwrite, Definition, Properties, null);
        }
        
        /// <summary>
        /// Event-based entry point: it returns immediately, and the result arrives only through
        /// CreateDataSourceCompleted.
        /// </summary>
        public void CreateDataSourceAsync(BatchHeader BatchHeader, string DataSource, string Parent, bool Overwrite, DataSourceDefinition Definition, Property[] Properties, object userState) {
            // The three delegates are built on first use and kept in fields, so later calls reuse
            // the same instances instead of allocating new ones each time.
            if ((this.onBeginCreateDataSourceDelegate == null)) {
                this.onBeginCreateDataSourceDelegate = new BeginOperationDelegate(this.OnBeginCreateDataSource);
            }
            if ((this.onEndCreateDataSourceDelegate == null)) {
                this.onEndCreateDataSourceDelegate = new EndOperationDelegate(this.OnEndCreateDataSource);
            }
            if ((this.onCreateDataSourceCompletedDelegate == null)) {
                this.onCreateDataSourceCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateDataSourceCompleted);
            }
            // The order of this array is the contract with OnBeginCreateDataSource, which reads it
            // back by index. Adding or reordering a parameter means changing both places together.
            base.InvokeAsync(this.onBeginCreateDataSourceDelegate, new object[] {
                        BatchHeader,
                        DataSource,
                        Parent,
                        Overwrite,
                        Definition,
                        Properties}, this.onEndCreateDataSourceDelegate, this.onCreateDataSourceCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call for reading a data source definition. The server's reply comes
        /// back wrapped in a response message that the public overload below unpacks.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetDataSourceContentsResponse ReportingService2005Soap.GetDataSourceContents(GetDataSourceContentsRequest request) {
            return base.Channel.GetDataSourceContents(request);
        }
        
        /// <summary>
        /// Blocking form: both the header return value and the Definition out parameter come from
        /// one round trip.
        /// </summary>
        public ServerInfoHeader GetDataSourceContents(string DataSource, out DataSourceDefinition Definition) {
            GetDataSourceContentsRequest inValue = new GetDataSourceContentsRequest();
            inValue.DataSource = DataSource;
            GetDataSourceContentsResponse retVal = ((ReportingService2005Soap)(this)).GetDataSourceContents(inValue);
            // Definition is assigned only after the channel call succeeds. If the call throws, the
            // exception propagates and the caller's variable is never set.
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of GetDataSourceContents. It pairs with the explicit
        /// EndGetDataSourceContents just below.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetDataSourceContents(GetDataSourceContentsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetDataSourceContents(request, callback, asyncState);
        }
        
        /// <summary>
        /// Only the data source path is sent for this read operation; no BatchHeader is involved.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetDataSourceContents(string DataSource, System.AsyncCallback callback, object asyncState) {
            GetDataSourceContentsRequest inValue = new GetDataSourceContentsRequest();
            inValue.DataSource = DataSource;
            return ((ReportingService2005Soap)(this)).BeginGetDataSourceContents(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Returns the whole response message so the public End overload can split it into a return
        /// value and an out parameter.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetDataSourceContentsResponse ReportingService2005Soap.EndGetDataSourceContents(System.IAsyncResult result) {
            return base.Channel.EndGetDataSourceContents(result);
        }
        
        /// <summary>
        /// Mirrors the blocking overload: the definition goes to the out parameter and the header
        /// is the return value.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetDataSourceContents(System.IAsyncResult result, out DataSourceDefinition Definition) {
            GetDataSourceContentsResponse retVal = ((ReportingService2005Soap)(this)).EndGetDataSourceContents(result);
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads index 0 only, matching the one-element array that GetDataSourceContentsAsync
        /// packs.
        /// </summary>
        private System.IAsyncResult OnBeginGetDataSourceContents(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string inValue0 = ((string)(inValues[0]));
            return this.BeginGetDataSourceContents(inValue0, callback, asyncState);
        }
        
        /// <summary>
        /// Turns an out-parameter result into the object[] shape InvokeAsync expects. The out value
        /// comes first and the return value second.
        /// </summary>
        private object[] OnEndGetDataSourceContents(System.IAsyncResult result) {
            // GetDefaultValueForInitialization returns the type's default, here null. It is
            // overwritten by the out argument on success.
            DataSourceDefinition outValue1 = ((DataSourceDefinition)(this.GetDefaultValueForInitialization<DataSourceDefinition>()));
            ServerInfoHeader retVal = this.EndGetDataSourceContents(result, out outValue1);
            // Resulting layout is Results[0] = Definition and Results[1] = ServerInfoHeader.
            // GetDataSourceContentsCompletedEventArgs receives this array as is, so the index
            // order is the contract between them.
            return new object[] {
                    outValue1,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetDataSourceContentsCompleted on the posted context. Subscribers must check
        /// Error before reading results, because a failed call leaves nothing usable in them.
        /// </summary>
        private void OnGetDataSourceContentsCompleted(object state) {
            if ((this.GetDataSourceContentsCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.GetDataSourceContentsCompleted(this, new GetDataSourceContentsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Starts the read with a null userState.
        /// </summary>
        public void GetDataSourceContentsAsync(string DataSource) {
            this.GetDataSourceContentsAsync(DataSource, null);
        }
        
        /// <summary>
        /// Same lazy caching of the begin, end and completed delegates as the other XxxAsync
        /// methods, using this operation's own three fields.
        /// </summary>
        public void GetDataSourceContentsAsync(string DataSource, object userState) {
            if ((this.onBeginGetDataSourceContentsDelegate == null)) {
                this.onBeginGetDataSourceContentsDelegate = new BeginOperationDelegate(this.OnBeginGetDataSourceContents);
            }
            if ((this.onEndGetDataSourceContentsDelegate == null)) {
                this.onEndGetDataSourceContentsDelegate = new EndOperationDelegate(this.OnEndGetDataSourceContents);
            }
            if ((this.onGetDataSourceContentsCompletedDelegate == null)) {
                this.onGetDataSourceContentsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetDataSourceContentsCompleted);
            }
            // A single-element array: OnBeginGetDataSourceContents expects DataSource at index 0.
            base.InvokeAsync(this.onBeginGetDataSourceContentsDelegate, new object[] {
                        DataSource}, this.onEndGetDataSourceContentsDelegate, this.onGetDataSourceContentsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call that replaces a data source's definition on the server.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetDataSourceContentsResponse ReportingService2005Soap.SetDataSourceContents(SetDataSourceContentsRequest request) {
            return base.Channel.SetDataSourceContents(request);
        }
        
        /// <summary>
        /// Writes a new definition for an existing data source. The BatchHeader is carried through
        /// to the request unchanged, and only the ServerInfoHeader comes back.
        /// </summary>
        public ServerInfoHeader SetDataSourceContents(BatchHeader BatchHeader, string DataSource, DataSourceDefinition Definition) {
            SetDataSourceContentsRequest inValue = new SetDataSourceContentsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            inValue.Definition = Definition;
            // Builds the request, sends it and returns only the header in one expression, so no
            // intermediate response variable is kept.
            return ((ReportingService2005Soap)(this)).SetDataSourceContents(inValue).ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of the definition write.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetDataSourceContents(SetDataSourceContentsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetDataSourceContents(request, callback, asyncState);
        }
        
        /// <summary>
        /// Argument order is BatchHeader, DataSource, Definition, the same as the blocking overload
        /// and the async packing order.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetDataSourceContents(BatchHeader BatchHeader, string DataSource, DataSourceDefinition Definition, System.AsyncCallback callback, object asyncState) {
            SetDataSourceContentsRequest inValue = new SetDataSourceContentsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            inValue.Definition = Definition;
            return ((ReportingService2005Soap)(this)).BeginSetDataSourceContents(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Faults from the write surface here when the caller ends the operation.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetDataSourceContentsResponse ReportingService2005Soap.EndSetDataSourceContents(System.IAsyncResult result) {
            return base.Channel.EndSetDataSourceContents(result);
        }
        
        /// <summary>
        /// Unwraps the header only, as the blocking overload does.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetDataSourceContents(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndSetDataSourceContents(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Indexes 0, 1 and 2 correspond to BatchHeader, DataSource and Definition as packed in
        /// SetDataSourceContentsAsync. Reference-type casts such as these throw only on a wrong
        /// type; a null entry passes through.
        /// </summary>
        private System.IAsyncResult OnBeginSetDataSourceContents(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader inValue0 = ((BatchHeader)(inValues[0]));
            string inValue1 = ((string)(inValues[1]));
            DataSourceDefinition inValue2 = ((DataSourceDefinition)(inValues[2]));
            return this.BeginSetDataSourceContents(inValue0, inValue1, inValue2, callback, asyncState);
        }
        
        /// <summary>
        /// A one-element result, so Results[0] is the ServerInfoHeader.
        /// </summary>
        private object[] OnEndSetDataSourceContents(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndSetDataSourceContents(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Forwards the completion to SetDataSourceContentsCompleted only when a handler is
        /// attached.
        /// </summary>
        private void OnSetDataSourceContentsCompleted(object state) {
            if ((this.SetDataSourceContentsCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.SetDataSourceContentsCompleted(this, new SetDataSourceContentsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Delegates to the userState overload with null.
        /// </summary>
        public void SetDataSourceContentsAsync(BatchHeader BatchHeader, string DataSource, DataSourceDefinition Definition) {
            this.SetDataSourceContentsAsync(BatchHeader, DataSource, Definition, null);
        }
        
        /// <summary>
        /// Non-blocking definition write. Completion, including any server fault, is reported
        /// through SetDataSourceContentsCompleted.
        /// </summary>
        public void SetDataSourceContentsAsync(BatchHeader BatchHeader, string DataSource, DataSourceDefinition Definition, object userState) {
            if ((this.onBeginSetDataSourceContentsDelegate == null)) {
                this.onBeginSetDataSourceContentsDelegate = new BeginOperationDelegate(this.OnBeginSetDataSourceContents);
            }
            if ((this.onEndSetDataSourceContentsDelegate == null)) {
                this.onEndSetDataSourceContentsDelegate = new EndOperationDelegate(this.OnEndSetDataSourceContents);
            }
            if ((this.onSetDataSourceContentsCompletedDelegate == null)) {
                this.onSetDataSourceContentsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetDataSourceContentsCompleted);
            }
            // Three-element input array in the order OnBeginSetDataSourceContents unpacks it.
            base.InvokeAsync(this.onBeginSetDataSourceContentsDelegate, new object[] {
                        BatchHeader,
                        DataSource,
                        Definition}, this.onEndSetDataSourceContentsDelegate, this.onSetDataSourceContentsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call that switches a data source on.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        EnableDataSourceResponse ReportingService2005Soap.EnableDataSource(EnableDataSourceRequest request) {
            return base.Channel.EnableDataSource(request);
        }
        
        /// <summary>
        /// Enable and Disable below share the same two inputs and differ only in the request type,
        /// so each maps to its own message.
        /// </summary>
        public ServerInfoHeader EnableDataSource(BatchHeader BatchHeader, string DataSource) {
            EnableDataSourceRequest inValue = new EnableDataSourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            return ((ReportingService2005Soap)(this)).EnableDataSource(inValue).ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of EnableDataSource.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginEnableDataSource(EnableDataSourceRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginEnableDataSource(request, callback, asyncState);
        }
        
        /// <summary>
        /// Packs BatchHeader and the data source path into the request before starting the call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginEnableDataSource(BatchHeader BatchHeader, string DataSource, System.AsyncCallback callback, object asyncState) {
            EnableDataSourceRequest inValue = new EnableDataSourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            return ((ReportingService2005Soap)(this)).BeginEnableDataSource(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call and returns the raw response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        EnableDataSourceResponse ReportingService2005Soap.EndEnableDataSource(System.IAsyncResult result) {
            return base.Channel.EndEnableDataSource(result);
        }
        
        /// <summary>
        /// Returns only the ServerInfoHeader from the enable response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndEnableDataSource(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndEnableDataSource(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Two-element unpacking: index 0 is BatchHeader and index 1 is the DataSource path.
        /// </summary>
        private System.IAsyncResult OnBeginEnableDataSource(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader inValue0 = ((BatchHeader)(inValues[0]));
            string inValue1 = ((string)(inValues[1]));
            return this.BeginEnableDataSource(inValue0, inValue1, callback, asyncState);
        }
        
        /// <summary>
        /// Wraps the header as the sole result at index 0.
        /// </summary>
        private object[] OnEndEnableDataSource(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndEnableDataSource(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises EnableDataSourceCompleted with the copied completion state.
        /// </summary>
        private void OnEnableDataSourceCompleted(object state) {
            if ((this.EnableDataSourceCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.EnableDataSourceCompleted(this, new EnableDataSourceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Null-userState shortcut.
        /// </summary>
        public void EnableDataSourceAsync(BatchHeader BatchHeader, string DataSource) {
            this.EnableDataSourceAsync(BatchHeader, DataSource, null);
        }
        
        /// <summary>
        /// Event-based enable: caches this operation's delegates on first use, then queues the call
        /// through InvokeAsync.
        /// </summary>
        public void EnableDataSourceAsync(BatchHeader BatchHeader, string DataSource, object userState) {
            if ((this.onBeginEnableDataSourceDelegate == null)) {
                this.onBeginEnableDataSourceDelegate = new BeginOperationDelegate(this.OnBeginEnableDataSource);
            }
            if ((this.onEndEnableDataSourceDelegate == null)) {
                this.onEndEnableDataSourceDelegate = new EndOperationDelegate(this.OnEndEnableDataSource);
            }
            if ((this.onEnableDataSourceCompletedDelegate == null)) {
                this.onEnableDataSourceCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnEnableDataSourceCompleted);
            }
            // Array order BatchHeader, DataSource must match OnBeginEnableDataSource.
            base.InvokeAsync(this.onBeginEnableDataSourceDelegate, new object[] {
                        BatchHeader,
                        DataSource}, this.onEndEnableDataSourceDelegate, this.onEnableDataSourceCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call that switches a data source off, symmetric with EnableDataSource.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        DisableDataSourceResponse ReportingService2005Soap.DisableDataSource(DisableDataSourceRequest request) {
            return base.Channel.DisableDataSource(request);
        }
        
        /// <summary>
        /// Sends the disable request and returns only the header.
        /// </summary>
        public ServerInfoHeader DisableDataSource(BatchHeader BatchHeader, string DataSource) {
            DisableDataSourceRequest inValue = new DisableDataSourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            return ((ReportingService2005Soap)(this)).DisableDataSource(inValue).ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of DisableDataSource.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginDisableDataSource(DisableDataSourceRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginDisableDataSource(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form of disable. The IAsyncResult must be passed to EndDisableDataSource to
        /// observe a failure.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginDisableDataSource(BatchHeader BatchHeader, string DataSource, System.AsyncCallback callback, object asyncState) {
            DisableDataSourceRequest inValue = new DisableDataSourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            return ((ReportingService2005Soap)(this)).BeginDisableDataSource(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Channel completion for disable; server faults are thrown from here.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        DisableDataSourceResponse ReportingService2005Soap.EndDisableDataSource(System.IAsyncResult result) {
            return base.Channel.EndDisableDataSource(result);
        }
        
        /// <summary>
        /// Strips the response down to its ServerInfoHeader.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndDisableDataSource(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndDisableDataSource(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads the two-element array built in DisableDataSourceAsync.
        /// </summary>
        private System.IAsyncResult OnBeginDisableDataSource(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader inValue0 = ((BatchHeader)(inValues[0]));
            string inValue1 = ((string)(inValues[1]));
            return this.BeginDisableDataSource(inValue0, inValue1, callback, asyncState);
        }
        
        /// <summary>
        /// The single result is at index 0.
        /// </summary>
        private object[] OnEndDisableDataSource(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndDisableDataSource(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Copies the completion state into DisableDataSourceCompletedEventArgs for subscribers.
        /// </summary>
        private void OnDisableDataSourceCompleted(object state) {
            if ((this.DisableDataSourceCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.DisableDataSourceCompleted(this, new DisableDataSourceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Shortcut with null userState.
        /// </summary>
        public void DisableDataSourceAsync(BatchHeader BatchHeader, string DataSource) {
            this.DisableDataSourceAsync(BatchHeader, DataSource, null);
        }
        
        /// <summary>
        /// Non-blocking disable, using three delegate fields separate from those of the enable
        /// operation.
        /// </summary>
        public void DisableDataSourceAsync(BatchHeader BatchHeader, string DataSource, object userState) {
            if ((this.onBeginDisableDataSourceDelegate == null)) {
                this.onBeginDisableDataSourceDelegate = new BeginOperationDelegate(this.OnBeginDisableDataSource);
            }
            if ((this.onEndDisableDataSourceDelegate == null)) {
                this.onEndDisableDataSourceDelegate = new EndOperationDelegate(this.OnEndDisableDataSource);
            }
            if ((this.onDisableDataSourceCompletedDelegate == null)) {
                this.onDisableDataSourceCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnDisableDataSourceCompleted);
            }
            // Packing order BatchHeader, DataSource, read back positionally in
            // OnBeginDisableDataSource.
            base.InvokeAsync(this.onBeginDisableDataSourceDelegate, new object[] {
                        BatchHeader,
                        DataSource}, this.onEndDisableDataSourceDelegate, this.onDisableDataSourceCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call that assigns data sources to a catalog item.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetItemDataSourcesResponse ReportingService2005Soap.SetItemDataSources(SetItemDataSourcesRequest request) {
            return base.Channel.SetItemDataSources(request);
        }
        
        /// <summary>
        /// The Item path and the DataSource array are sent together in one request. The array
        /// reference is stored as given, so changing it before the call is serialized changes what
        /// is sent.
        /// </summary>
        public ServerInfoHeader SetItemDataSources(BatchHeader BatchHeader, string Item, DataSource[] DataSources) {
            SetItemDataSourcesRequest inValue = new SetItemDataSourcesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            // A null or empty DataSources array is forwarded without any check here; how it is
            // treated is up to the server.
            inValue.DataSources = DataSources;
            return ((ReportingService2005Soap)(this)).SetItemDataSources(inValue).ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of SetItemDataSources.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetItemDataSources(SetItemDataSourcesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetItemDataSources(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form with the same three inputs as the blocking overload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetItemDataSources(BatchHeader BatchHeader, string Item, DataSource[] DataSources, System.AsyncCallback callback, object asyncState) {
            SetItemDataSourcesRequest inValue = new SetItemDataSourcesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.DataSources = DataSources;
            return ((ReportingService2005Soap)(this)).BeginSetItemDataSources(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Returns the response for the public End overload to unwrap.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetItemDataSourcesResponse ReportingService2005Soap.EndSetItemDataSources(System.IAsyncResult result) {
            return base.Channel.EndSetItemDataSources(result);
        }
        
        /// <summary>
        /// Only the header is returned; the response carries no other data back to callers.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetItemDataSources(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndSetItemDataSources(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 2 is cast to DataSource[]. An array of any other element type at that slot would
        /// throw InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginSetItemDataSources(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader inValue0 = ((BatchHeader)(inValues[0]));
            string inValue1 = ((string)(inValues[1]));
            DataSource[] inValue2 = ((DataSource[])(inValues[2]));
            return this.BeginSetItemDataSources(inValue0, inValue1, inValue2, callback, asyncState);
        }
        
        /// <summary>
        /// Header-only result, stored at index 0.
        /// </summary>
        private object[] OnEndSetItemDataSources(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndSetItemDataSources(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises SetItemDataSourcesCompleted when a subscriber is attached.
        /// </summary>
        private void OnSetItemDataSourcesCompleted(object state) {
            if ((this.SetItemDataSourcesCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.SetItemDataSourcesCompleted(this, new SetItemDataSourcesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Null-userState shortcut.
        /// </summary>
        public void SetItemDataSourcesAsync(BatchHeader BatchHeader, string Item, DataSource[] DataSources) {
            this.SetItemDataSourcesAsync(BatchHeader, Item, DataSources, null);
        }
        
        /// <summary>
        /// Event-based assignment of data sources to an item; it returns before the server has
        /// answered.
        /// </summary>
        public void SetItemDataSourcesAsync(BatchHeader BatchHeader, string Item, DataSource[] DataSources, object userState) {
            if ((this.onBeginSetItemDataSourcesDelegate == null)) {
                this.onBeginSetItemDataSourcesDelegate = new BeginOperationDelegate(this.OnBeginSetItemDataSources);
            }
            if ((this.onEndSetItemDataSourcesDelegate == null)) {
                this.onEndSetItemDataSourcesDelegate = new EndOperationDelegate(this.OnEndSetItemDataSources);
            }
            if ((this.onSetItemDataSourcesCompletedDelegate == null)) {
                this.onSetItemDataSourcesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetItemDataSourcesCompleted);
            }
            // Order Item then DataSources is the order OnBeginSetItemDataSources reads at indexes
            // 1 and 2.
            base.InvokeAsync(this.onBeginSetItemDataSourcesDelegate, new object[] {
                        BatchHeader,
                        Item,
                        DataSources}, this.onEndSetItemDataSourcesDelegate, this.onSetItemDataSourcesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call that reads the data sources attached to an item.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetItemDataSourcesResponse ReportingService2005Soap.GetItemDataSources(GetItemDataSourcesRequest request) {
            return base.Channel.GetItemDataSources(request);
        }
        
        /// <summary>
        /// Read counterpart of SetItemDataSources: the DataSource array comes back through the out
        /// parameter, the header as the return value.
        /// </summary>
        public ServerInfoHeader GetItemDataSources(string Item, out DataSource[] DataSources) {
            GetItemDataSourcesRequest inValue = new GetItemDataSourcesRequest();
            inValue.Item = Item;
            GetItemDataSourcesResponse retVal = ((ReportingService2005Soap)(this)).GetItemDataSources(inValue);
            // Whatever array the response carries, including null, is handed to the caller
            // unchanged.
            DataSources = retVal.DataSources;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of GetItemDataSources.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetItemDataSources(GetItemDataSourcesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetItemDataSources(request, callback, asyncState);
        }
        
        /// <summary>
        /// Only the item path is needed to start the read.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetItemDataSources(string Item, System.AsyncCallback callback, object asyncState) {
            GetItemDataSourcesRequest inValue = new GetItemDataSourcesRequest();
            inValue.Item = Item;
            return ((ReportingService2005Soap)(this)).BeginGetItemDataSources(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the read and returns the raw response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetItemDataSourcesResponse ReportingService2005Soap.EndGetItemDataSources(System.IAsyncResult result) {
            return base.Channel.EndGetItemDataSources(result);
        }
        
        /// <summary>
        /// Splits the response the same way as the blocking overload: array to the out parameter,
        /// header to the return value.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetItemDataSources(System.IAsyncResult result, out DataSource[] DataSources) {
            GetItemDataSourcesResponse retVal = ((ReportingService2005Soap)(this)).EndGetItemDataSources(result);
            DataSources = retVal.DataSources;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// One input: the item path at index 0.
        /// </summary>
        private System.IAsyncResult OnBeginGetItemDataSources(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string inValue0 = ((string)(inValues[0]));
            return this.BeginGetItemDataSources(inValue0, callback, asyncState);
        }
        
        /// <summary>
        /// Uses the same out-then-return layout as OnEndGetDataSourceContents, producing Results[0]
        /// = DataSource[] and Results[1] = ServerInfoHeader.
        /// </summary>
        private object[] OnEndGetItemDataSources(System.IAsyncResult result) {
            // Starts as default(DataSource[]), which is null, until the End call assigns it.
            DataSource[] outValue1 = ((DataSource[])(this.GetDefaultValueForInitialization<DataSource[]>()));
            ServerInfoHeader retVal = this.EndGetItemDataSources(result, out outValue1);
            // GetItemDataSourcesCompletedEventArgs receives this two-element array directly, so
            // the index order must not change.
            return new object[] {
                    outValue1,
                    retVal};
        }
        
        /// <summary>
        /// Completion callback for the item data source read; it does nothing without a subscriber.
        /// </summary>
        private void OnGetItemDataSourcesCompleted(object state) {
            if ((this.GetItemDataSourcesCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.GetItemDataSourcesCompleted(this, new GetItemDataSourcesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Null-userState shortcut.
        /// </summary>
        public void GetItemDataSourcesAsync(string Item) {
            this.GetItemDataSourcesAsync(Item, null);
        }
        
        /// <summary>
        /// Event-based read of an item's data sources, returning immediately.
        /// </summary>
        public void GetItemDataSourcesAsync(string Item, object userState) {
            if ((this.onBeginGetItemDataSourcesDelegate == null)) {
                this.onBeginGetItemDataSourcesDelegate = new BeginOperationDelegate(this.OnBeginGetItemDataSources);
            }
            if ((this.onEndGetItemDataSourcesDelegate == null)) {
                this.onEndGetItemDataSourcesDelegate = new EndOperationDelegate(this.OnEndGetItemDataSources);
            }
            if ((this.onGetItemDataSourcesCompletedDelegate == null)) {
                this.onGetItemDataSourcesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetItemDataSourcesCompleted);
            }
            // A one-element array with Item at index 0, matching OnBeginGetItemDataSources.
            base.InvokeAsync(this.onBeginGetItemDataSourcesDelegate, new object[] {
                        Item}, this.onEndGetItemDataSourcesDelegate, this.onGetItemDataSourcesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Blocking channel call for the credential prompts of an item's data sources.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetItemDataSourcePromptsResponse ReportingService2005Soap.GetItemDataSourcePrompts(GetItemDataSourcePromptsRequest request) {
            return base.Channel.GetItemDataSourcePrompts(request);
        }
        
        /// <summary>
        /// Same shape as GetItemDataSources, but the out parameter receives DataSourcePrompt
        /// entries.
        /// </summary>
        public ServerInfoHeader GetItemDataSourcePrompts(string Item, out DataSourcePrompt[] DataSourcePrompts) {
            GetItemDataSourcePromptsRequest inValue = new GetItemDataSourcePromptsRequest();
            inValue.Item = Item;
            GetItemDataSourcePromptsResponse retVal = ((ReportingService2005Soap)(this)).GetItemDataSourcePrompts(inValue);
            // The prompt array is taken from the response as is, so null is passed through when
            // the server sends none.
            DataSourcePrompts = retVal.DataSourcePrompts;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Channel-level start of GetItemDataSourcePrompts.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetItemDataSourcePrompts(GetItemDataSourcePromptsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetItemDataSourcePrompts(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form of the prompt query. The result is collected by passing the IAsyncResult to
        /// the matching End call on this client.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetItemDataSourcePrompts(string Item, System.AsyncCallback callback, object asyncState) {
            GetItemDataSourcePromptsRequest inValue = new GetItemDataSourcePromptsRequest();
            inValue.Item = Item;
            // Uses the same interface cast as the other Begin overloads, because the
            // request-taking method exists only as an explicit implementation.
            return ((ReportingService2005Soap)(this)).BeginGetItemDataSourcePrompts(inValue, callback, asyncState);
        }
    }
}
