/*
 * Wraps report-server SOAP operations in a WCF ClientBase client: execution options, cache
 * options, execution snapshots, cache flushing, job listing and cancelling, and data source
 * creation. For each operation, an explicit interface member forwards a typed request object to
 * base.Channel. A public overload builds that request from plain arguments, calls the explicit
 * member through a cast of this to the interface, and copies the response into out parameters plus
 * a returned ServerInfoHeader. The Begin/End pairs repeat that shape for the IAsyncResult pattern.
 * The event-based Async methods cache three delegates per operation and pass them to
 * ClientBase.InvokeAsync, so argument and result array positions must agree between the packing
 * and unpacking methods.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>, C1.Win.ImportServices.ReportingService4.ReportingService2005Soap {
        
        /// <summary>
        /// Event-based start of SetExecutionOptions: it returns at once, and the outcome later
        /// reaches subscribers of the matching Completed event, carrying userState unchanged so a
        /// caller can tell overlapping calls apart.
        /// </summary>
        public void SetExecutionOptionsAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item, object userState) {
            // Each delegate is created on first use and then kept in an instance field, so
            // repeated calls reuse the same three delegates instead of allocating new ones.
            if ((this.onBeginSetExecutionOptionsDelegate == null)) {
                this.onBeginSetExecutionOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetExecutionOptions);
            }
            if ((this.onEndSetExecutionOptionsDelegate == null)) {
                this.onEndSetExecutionOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetExecutionOptions);
            }
            if ((this.onSetExecutionOptionsCompletedDelegate == null)) {
                this.onSetExecutionOptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetExecutionOptionsCompleted);
            }
            // InvokeAsync receives the four arguments as an object array in the order BatchHeader,
            // Report, ExecutionSetting, Item; the begin handler must read them back by those same
            // indexes, so reordering here breaks the call.
            base.InvokeAsync(this.onBeginSetExecutionOptionsDelegate, new object[] {
                        BatchHeader,
                        Report,
                        ExecutionSetting,
                        Item}, this.onEndSetExecutionOptionsDelegate, this.onSetExecutionOptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that hands the typed request straight to the channel; it can
        /// only be reached through the interface type, which is why the public overloads cast this
        /// before calling it.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetExecutionOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetExecutionOptions(GetExecutionOptionsRequest request) {
            return base.Channel.GetExecutionOptions(request);
        }
        
        /// <summary>
        /// Synchronous convenience form: wraps Report in a request, blocks on the service call,
        /// then splits the response into two out values and the returned ServerInfoHeader.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetExecutionOptions(string Report, out C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting, out C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            GetExecutionOptionsRequest inValue = new GetExecutionOptionsRequest();
            inValue.Report = Report;
            // The cast to the interface is what selects the explicit member above rather than this
            // overload, so the call does not recurse into itself.
            GetExecutionOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetExecutionOptions(inValue);
            // The out parameters are assigned only after the call returns; if the channel throws,
            // the exception propagates and neither out value reaches the caller.
            ExecutionSetting = retVal.ExecutionSetting;
            Item = retVal.Item;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the IAsyncResult form of the call on the channel; callback and asyncState pass
        /// through untouched, and the returned handle is later given to EndGetExecutionOptions.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetExecutionOptions(GetExecutionOptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetExecutionOptions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the request from Report and starts the channel call through the explicit
        /// interface member; the result must be finished with the matching EndGetExecutionOptions
        /// overload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetExecutionOptions(string Report, System.AsyncCallback callback, object asyncState) {
            GetExecutionOptionsRequest inValue = new GetExecutionOptionsRequest();
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetExecutionOptions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call begun by BeginGetExecutionOptions and returns the raw
        /// response object.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetExecutionOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetExecutionOptions(System.IAsyncResult result) {
            return base.Channel.EndGetExecutionOptions(result);
        }
        
        /// <summary>
        /// Finishes an asynchronous GetExecutionOptions: the result handle has to come from
        /// BeginGetExecutionOptions, and the response is unpacked exactly as in the synchronous
        /// overload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetExecutionOptions(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting, out C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            GetExecutionOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetExecutionOptions(result);
            ExecutionSetting = retVal.ExecutionSetting;
            Item = retVal.Item;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin handler used by InvokeAsync: it reads Report from index 0 of the array packed by
        /// GetExecutionOptionsAsync, then starts the call.
        /// </summary>
        private System.IAsyncResult OnBeginGetExecutionOptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginGetExecutionOptions(Report, callback, asyncState);
        }
        
        /// <summary>
        /// End handler used by InvokeAsync: it finishes the call and turns the out values and
        /// header into an object array, which becomes the Results of the completion arguments.
        /// </summary>
        private object[] OnEndGetExecutionOptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ExecutionSettingEnum ExecutionSetting;
            C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetExecutionOptions(result, out ExecutionSetting, out Item);
            // Result order is ExecutionSetting, Item, ServerInfoHeader;
            // GetExecutionOptionsCompletedEventArgs receives this array as is, so any change here
            // must be matched there.
            return new object[] {
                        ExecutionSetting,
                        Item,
                        retVal};
        }
        
        /// <summary>
        /// Completion callback posted by InvokeAsync; state is the InvokeAsyncCompletedEventArgs
        /// holding the results array, any error, the cancelled flag and the caller's userState.
        /// </summary>
        private void OnGetExecutionOptionsCompleted(object state) {
            // With no subscriber the outcome, including any error, is dropped silently.
            if ((this.GetExecutionOptionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                // Repackages the generic completion data into the operation-specific event
                // arguments, passing results, error, cancellation and userState through unchanged.
                this.GetExecutionOptionsCompleted(this, new GetExecutionOptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void GetExecutionOptionsAsync(string Report) {
            // Shorthand that starts the call with a null userState.
            this.GetExecutionOptionsAsync(Report, null);
        }
        
        /// <remarks/>
        public void GetExecutionOptionsAsync(string Report, object userState) {
            // The begin, end and completion delegates are created lazily and cached on the
            // instance, so later calls reuse them.
            if ((this.onBeginGetExecutionOptionsDelegate == null)) {
                this.onBeginGetExecutionOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetExecutionOptions);
            }
            if ((this.onEndGetExecutionOptionsDelegate == null)) {
                this.onEndGetExecutionOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetExecutionOptions);
            }
            if ((this.onGetExecutionOptionsCompletedDelegate == null)) {
                this.onGetExecutionOptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetExecutionOptionsCompleted);
            }
            // A one-element array is enough here, because OnBeginGetExecutionOptions reads only
            // index 0.
            base.InvokeAsync(this.onBeginGetExecutionOptionsDelegate, new object[] {
                        Report}, this.onEndGetExecutionOptionsDelegate, this.onGetExecutionOptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that forwards the SetCacheOptions request to the channel
        /// unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetCacheOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetCacheOptions(SetCacheOptionsRequest request) {
            return base.Channel.SetCacheOptions(request);
        }
        
        /// <summary>
        /// Fills all four request fields from the arguments, sends the request synchronously, and
        /// returns only the response's ServerInfoHeader, since this operation yields no other data.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetCacheOptions(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool CacheReport, C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item) {
            SetCacheOptionsRequest inValue = new SetCacheOptionsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.CacheReport = CacheReport;
            inValue.Item = Item;
            // Calling through the interface cast reaches the explicit member, which forwards to
            // base.Channel.
            SetCacheOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetCacheOptions(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the channel-level asynchronous SetCacheOptions call with the prepared request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetCacheOptions(SetCacheOptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetCacheOptions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the same request as the synchronous overload and starts it asynchronously;
        /// EndSetCacheOptions must be called with the returned handle.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetCacheOptions(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool CacheReport, C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item, System.AsyncCallback callback, object asyncState) {
            SetCacheOptionsRequest inValue = new SetCacheOptionsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.CacheReport = CacheReport;
            inValue.Item = Item;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetCacheOptions(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetCacheOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetCacheOptions(System.IAsyncResult result) {
            return base.Channel.EndSetCacheOptions(result);
        }
        
        /// <summary>
        /// Completes the asynchronous call and keeps only the ServerInfoHeader from the response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetCacheOptions(System.IAsyncResult result) {
            SetCacheOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetCacheOptions(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Unpacks the array built by SetCacheOptionsAsync by position; index 2 is unboxed to bool,
        /// which works because that method always boxes its bool argument there.
        /// </summary>
        private System.IAsyncResult OnBeginSetCacheOptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            bool CacheReport = ((bool)(inValues[2]));
            C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item = ((C1.Win.ImportServices.ReportingService4.ExpirationDefinition)(inValues[3]));
            return this.BeginSetCacheOptions(BatchHeader, Report, CacheReport, Item, callback, asyncState);
        }
        
        /// <summary>
        /// The result array holds only the header, because SetCacheOptions returns nothing else.
        /// </summary>
        private object[] OnEndSetCacheOptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetCacheOptions(result);
            return new object[] {
                        retVal};
        }
        
        /// <summary>
        /// Raises SetCacheOptionsCompleted when there are subscribers; otherwise the completion is
        /// ignored.
        /// </summary>
        private void OnSetCacheOptionsCompleted(object state) {
            if ((this.SetCacheOptionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetCacheOptionsCompleted(this, new SetCacheOptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void SetCacheOptionsAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool CacheReport, C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item) {
            // Convenience form that forwards with a null userState.
            this.SetCacheOptionsAsync(BatchHeader, Report, CacheReport, Item, null);
        }
        
        /// <remarks/>
        public void SetCacheOptionsAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool CacheReport, C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item, object userState) {
            // Lazily builds and caches the three delegates that InvokeAsync needs for this
            // operation.
            if ((this.onBeginSetCacheOptionsDelegate == null)) {
                this.onBeginSetCacheOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetCacheOptions);
            }
            if ((this.onEndSetCacheOptionsDelegate == null)) {
                this.onEndSetCacheOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetCacheOptions);
            }
            if ((this.onSetCacheOptionsCompletedDelegate == null)) {
                this.onSetCacheOptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetCacheOptionsCompleted);
            }
            // Packs the arguments as BatchHeader, Report, CacheReport, Item, matching indexes 0 to
            // 3 in OnBeginSetCacheOptions.
            base.InvokeAsync(this.onBeginSetCacheOptionsDelegate, new object[] {
                        BatchHeader,
                        Report,
                        CacheReport,
                        Item}, this.onEndSetCacheOptionsDelegate, this.onSetCacheOptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that sends the GetCacheOptions request over the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCacheOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetCacheOptions(GetCacheOptionsRequest request) {
            return base.Channel.GetCacheOptions(request);
        }
        
        /// <summary>
        /// Synchronous query: it sends Report, then returns the cache flag and expiration item as
        /// out values and the ServerInfoHeader as the result.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetCacheOptions(string Report, out bool CacheReport, out C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item) {
            GetCacheOptionsRequest inValue = new GetCacheOptionsRequest();
            inValue.Report = Report;
            GetCacheOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetCacheOptions(inValue);
            // Both out values are copied from the response object, so they match whatever the
            // service sent back.
            CacheReport = retVal.CacheReport;
            Item = retVal.Item;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetCacheOptions(GetCacheOptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetCacheOptions(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetCacheOptions(string Report, System.AsyncCallback callback, object asyncState) {
            GetCacheOptionsRequest inValue = new GetCacheOptionsRequest();
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetCacheOptions(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetCacheOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetCacheOptions(System.IAsyncResult result) {
            return base.Channel.EndGetCacheOptions(result);
        }
        
        /// <summary>
        /// Ends the asynchronous GetCacheOptions and unpacks the response in the same way as the
        /// synchronous overload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetCacheOptions(System.IAsyncResult result, out bool CacheReport, out C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item) {
            GetCacheOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetCacheOptions(result);
            CacheReport = retVal.CacheReport;
            Item = retVal.Item;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads the single Report argument from index 0 and starts the asynchronous call.
        /// </summary>
        private System.IAsyncResult OnBeginGetCacheOptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginGetCacheOptions(Report, callback, asyncState);
        }
        
        /// <summary>
        /// Gathers the out values and header into the results array in the order CacheReport, Item,
        /// ServerInfoHeader.
        /// </summary>
        private object[] OnEndGetCacheOptions(System.IAsyncResult result) {
            bool CacheReport;
            C1.Win.ImportServices.ReportingService4.ExpirationDefinition Item;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetCacheOptions(result, out CacheReport, out Item);
            return new object[] {
                        CacheReport,
                        Item,
                        retVal};
        }
        
        /// <summary>
        /// Converts the posted state into GetCacheOptionsCompletedEventArgs and raises the event if
        /// anyone listens.
        /// </summary>
        private void OnGetCacheOptionsCompleted(object state) {
            if ((this.GetCacheOptionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetCacheOptionsCompleted(this, new GetCacheOptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void GetCacheOptionsAsync(string Report) {
            // Starts the call with no userState.
            this.GetCacheOptionsAsync(Report, null);
        }
        
        /// <remarks/>
        public void GetCacheOptionsAsync(string Report, object userState) {
            // Caches the delegates on first use; after that, each call passes the same instances
            // to InvokeAsync.
            if ((this.onBeginGetCacheOptionsDelegate == null)) {
                this.onBeginGetCacheOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetCacheOptions);
            }
            if ((this.onEndGetCacheOptionsDelegate == null)) {
                this.onEndGetCacheOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetCacheOptions);
            }
            if ((this.onGetCacheOptionsCompletedDelegate == null)) {
                this.onGetCacheOptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetCacheOptionsCompleted);
            }
            // Report is the only argument, stored at index 0 as OnBeginGetCacheOptions expects.
            base.InvokeAsync(this.onBeginGetCacheOptionsDelegate, new object[] {
                        Report}, this.onEndGetCacheOptionsDelegate, this.onGetCacheOptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that forwards the snapshot-update request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateReportExecutionSnapshotResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.UpdateReportExecutionSnapshot(UpdateReportExecutionSnapshotRequest request) {
            return base.Channel.UpdateReportExecutionSnapshot(request);
        }
        
        /// <summary>
        /// Sends BatchHeader and Report synchronously and returns the response header, which is the
        /// only data this operation gives back.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader UpdateReportExecutionSnapshot(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report) {
            UpdateReportExecutionSnapshotRequest inValue = new UpdateReportExecutionSnapshotRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            UpdateReportExecutionSnapshotResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).UpdateReportExecutionSnapshot(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginUpdateReportExecutionSnapshot(UpdateReportExecutionSnapshotRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginUpdateReportExecutionSnapshot(request, callback, asyncState);
        }
        
        /// <summary>
        /// Asynchronous start that builds the same two-field request; finish it with
        /// EndUpdateReportExecutionSnapshot.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginUpdateReportExecutionSnapshot(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, System.AsyncCallback callback, object asyncState) {
            UpdateReportExecutionSnapshotRequest inValue = new UpdateReportExecutionSnapshotRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginUpdateReportExecutionSnapshot(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        UpdateReportExecutionSnapshotResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndUpdateReportExecutionSnapshot(System.IAsyncResult result) {
            return base.Channel.EndUpdateReportExecutionSnapshot(result);
        }
        
        /// <summary>
        /// Completes the asynchronous snapshot update and returns its ServerInfoHeader.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndUpdateReportExecutionSnapshot(System.IAsyncResult result) {
            UpdateReportExecutionSnapshotResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndUpdateReportExecutionSnapshot(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads BatchHeader from index 0 and Report from index 1, the order used by
        /// UpdateReportExecutionSnapshotAsync.
        /// </summary>
        private System.IAsyncResult OnBeginUpdateReportExecutionSnapshot(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            return this.BeginUpdateReportExecutionSnapshot(BatchHeader, Report, callback, asyncState);
        }
        
        /// <summary>
        /// Wraps the header in a one-element results array for the completion arguments.
        /// </summary>
        private object[] OnEndUpdateReportExecutionSnapshot(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndUpdateReportExecutionSnapshot(result);
            return new object[] {
                        retVal};
        }
        
        /// <summary>
        /// Raises UpdateReportExecutionSnapshotCompleted with the unpacked completion data when a
        /// handler is attached.
        /// </summary>
        private void OnUpdateReportExecutionSnapshotCompleted(object state) {
            if ((this.UpdateReportExecutionSnapshotCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.UpdateReportExecutionSnapshotCompleted(this, new UpdateReportExecutionSnapshotCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void UpdateReportExecutionSnapshotAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report) {
            // Forwards with a null userState.
            this.UpdateReportExecutionSnapshotAsync(BatchHeader, Report, null);
        }
        
        /// <remarks/>
        public void UpdateReportExecutionSnapshotAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, object userState) {
            // First use creates the three delegates; later calls reuse the cached ones.
            if ((this.onBeginUpdateReportExecutionSnapshotDelegate == null)) {
                this.onBeginUpdateReportExecutionSnapshotDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginUpdateReportExecutionSnapshot);
            }
            if ((this.onEndUpdateReportExecutionSnapshotDelegate == null)) {
                this.onEndUpdateReportExecutionSnapshotDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndUpdateReportExecutionSnapshot);
            }
            if ((this.onUpdateReportExecutionSnapshotCompletedDelegate == null)) {
                this.onUpdateReportExecutionSnapshotCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnUpdateReportExecutionSnapshotCompleted);
            }
            // BatchHeader goes first and Report second; OnBeginUpdateReportExecutionSnapshot
            // depends on this order.
            base.InvokeAsync(this.onBeginUpdateReportExecutionSnapshotDelegate, new object[] {
                        BatchHeader,
                        Report}, this.onEndUpdateReportExecutionSnapshotDelegate, this.onUpdateReportExecutionSnapshotCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that forwards the FlushCache request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        FlushCacheResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.FlushCache(FlushCacheRequest request) {
            return base.Channel.FlushCache(request);
        }
        
        /// <summary>
        /// Synchronous cache flush for one report path; only the ServerInfoHeader comes back.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader FlushCache(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report) {
            FlushCacheRequest inValue = new FlushCacheRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            FlushCacheResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).FlushCache(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginFlushCache(FlushCacheRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginFlushCache(request, callback, asyncState);
        }
        
        /// <summary>
        /// Starts the flush asynchronously with the same request fields; pair it with
        /// EndFlushCache.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginFlushCache(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, System.AsyncCallback callback, object asyncState) {
            FlushCacheRequest inValue = new FlushCacheRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginFlushCache(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        FlushCacheResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndFlushCache(System.IAsyncResult result) {
            return base.Channel.EndFlushCache(result);
        }
        
        /// <summary>
        /// Completes the asynchronous flush and returns the header from the response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndFlushCache(System.IAsyncResult result) {
            FlushCacheResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndFlushCache(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Unpacks BatchHeader at index 0 and Report at index 1 from the array built by
        /// FlushCacheAsync.
        /// </summary>
        private System.IAsyncResult OnBeginFlushCache(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            return this.BeginFlushCache(BatchHeader, Report, callback, asyncState);
        }
        
        /// <summary>
        /// One-element results array containing the header.
        /// </summary>
        private object[] OnEndFlushCache(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndFlushCache(result);
            return new object[] {
                        retVal};
        }
        
        /// <summary>
        /// Delivers the flush outcome through FlushCacheCompleted if there is a subscriber.
        /// </summary>
        private void OnFlushCacheCompleted(object state) {
            if ((this.FlushCacheCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.FlushCacheCompleted(this, new FlushCacheCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void FlushCacheAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report) {
            // Starts the flush with no userState.
            this.FlushCacheAsync(BatchHeader, Report, null);
        }
        
        /// <remarks/>
        public void FlushCacheAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, object userState) {
            // Lazily creates and caches the delegates for the FlushCache round trip.
            if ((this.onBeginFlushCacheDelegate == null)) {
                this.onBeginFlushCacheDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginFlushCache);
            }
            if ((this.onEndFlushCacheDelegate == null)) {
                this.onEndFlushCacheDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndFlushCache);
            }
            if ((this.onFlushCacheCompletedDelegate == null)) {
                this.onFlushCacheCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnFlushCacheCompleted);
            }
            // Argument order must match the indexes read in OnBeginFlushCache.
            base.InvokeAsync(this.onBeginFlushCacheDelegate, new object[] {
                        BatchHeader,
                        Report}, this.onEndFlushCacheDelegate, this.onFlushCacheCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that forwards the ListJobs request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListJobsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListJobs(ListJobsRequest request) {
            return base.Channel.ListJobs(request);
        }
        
        /// <summary>
        /// The request has no fields to set; the job array comes back through Jobs, and the header
        /// is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListJobs(out C1.Win.ImportServices.ReportingService4.Job[] Jobs) {
            ListJobsRequest inValue = new ListJobsRequest();
            ListJobsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListJobs(inValue);
            Jobs = retVal.Jobs;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListJobs(ListJobsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListJobs(request, callback, asyncState);
        }
        
        /// <summary>
        /// Starts ListJobs asynchronously with an empty request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListJobs(System.AsyncCallback callback, object asyncState) {
            ListJobsRequest inValue = new ListJobsRequest();
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListJobs(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListJobsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListJobs(System.IAsyncResult result) {
            return base.Channel.EndListJobs(result);
        }
        
        /// <summary>
        /// Completes the asynchronous ListJobs and copies the job array into Jobs.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListJobs(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Job[] Jobs) {
            ListJobsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListJobs(result);
            Jobs = retVal.Jobs;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// inValues is not read, which is why ListJobsAsync can pass null as the argument array.
        /// </summary>
        private System.IAsyncResult OnBeginListJobs(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginListJobs(callback, asyncState);
        }
        
        /// <summary>
        /// Results order is Jobs first, then the ServerInfoHeader.
        /// </summary>
        private object[] OnEndListJobs(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Job[] Jobs;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListJobs(result, out Jobs);
            return new object[] {
                        Jobs,
                        retVal};
        }
        
        /// <summary>
        /// Raises ListJobsCompleted with the results array when there is a handler; otherwise it
        /// does nothing.
        /// </summary>
        private void OnListJobsCompleted(object state) {
            if ((this.ListJobsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListJobsCompleted(this, new ListJobsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void ListJobsAsync() {
            // Starts job listing with a null userState.
            this.ListJobsAsync(null);
        }
        
        /// <remarks/>
        public void ListJobsAsync(object userState) {
            // Creates the three ListJobs delegates once and keeps them for reuse.
            if ((this.onBeginListJobsDelegate == null)) {
                this.onBeginListJobsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListJobs);
            }
            if ((this.onEndListJobsDelegate == null)) {
                this.onEndListJobsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndListJobs);
            }
            if ((this.onListJobsCompletedDelegate == null)) {
                this.onListJobsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListJobsCompleted);
            }
            // Passes null for the arguments, since the operation takes none and OnBeginListJobs
            // ignores them.
            base.InvokeAsync(this.onBeginListJobsDelegate, null, this.onEndListJobsDelegate, this.onListJobsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that forwards the CancelJob request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CancelJobResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.CancelJob(CancelJobRequest request) {
            return base.Channel.CancelJob(request);
        }
        
        /// <summary>
        /// Sends the job identifier and reports the service's boolean answer through
        /// CancelJobResult, with the header as the return value.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader CancelJob(string JobID, out bool CancelJobResult) {
            CancelJobRequest inValue = new CancelJobRequest();
            inValue.JobID = JobID;
            CancelJobResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).CancelJob(inValue);
            CancelJobResult = retVal.CancelJobResult;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginCancelJob(CancelJobRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCancelJob(request, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the request from JobID and starts cancellation asynchronously; EndCancelJob
        /// receives the returned handle.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCancelJob(string JobID, System.AsyncCallback callback, object asyncState) {
            CancelJobRequest inValue = new CancelJobRequest();
            inValue.JobID = JobID;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginCancelJob(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CancelJobResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndCancelJob(System.IAsyncResult result) {
            return base.Channel.EndCancelJob(result);
        }
        
        /// <summary>
        /// Finishes asynchronous cancellation and copies the boolean result into the out parameter.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndCancelJob(System.IAsyncResult result, out bool CancelJobResult) {
            CancelJobResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndCancelJob(result);
            CancelJobResult = retVal.CancelJobResult;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads JobID from index 0 of the array packed by CancelJobAsync.
        /// </summary>
        private System.IAsyncResult OnBeginCancelJob(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string JobID = ((string)(inValues[0]));
            return this.BeginCancelJob(JobID, callback, asyncState);
        }
        
        /// <summary>
        /// Results are ordered CancelJobResult, then the header, for CancelJobCompletedEventArgs.
        /// </summary>
        private object[] OnEndCancelJob(System.IAsyncResult result) {
            bool CancelJobResult;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndCancelJob(result, out CancelJobResult);
            return new object[] {
                        CancelJobResult,
                        retVal};
        }
        
        /// <summary>
        /// Raises CancelJobCompleted with the completion data if anyone is subscribed.
        /// </summary>
        private void OnCancelJobCompleted(object state) {
            if ((this.CancelJobCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CancelJobCompleted(this, new CancelJobCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <remarks/>
        public void CancelJobAsync(string JobID) {
            // Forwards with a null userState.
            this.CancelJobAsync(JobID, null);
        }
        
        /// <remarks/>
        public void CancelJobAsync(string JobID, object userState) {
            // Delegates are built on first use and cached on the instance.
            if ((this.onBeginCancelJobDelegate == null)) {
                this.onBeginCancelJobDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCancelJob);
            }
            if ((this.onEndCancelJobDelegate == null)) {
                this.onEndCancelJobDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndCancelJob);
            }
            if ((this.onCancelJobCompletedDelegate == null)) {
                this.onCancelJobCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCancelJobCompleted);
            }
            // JobID is the single packed argument, at index 0.
            base.InvokeAsync(this.onBeginCancelJobDelegate, new object[] {
                        JobID}, this.onEndCancelJobDelegate, this.onCancelJobCompletedDelegate, userState);
        }
		
        /// <summary>
        /// Explicit interface member that forwards the CreateDataSource request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateDataSourceResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.CreateDataSource(CreateDataSourceRequest request) {
            return base.Channel.CreateDataSource(request);
        }
        
        /// <summary>
        /// Copies all six arguments into the request, sends it synchronously, and returns only the
        /// response header; Overwrite is passed to the service unchanged.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader CreateDataSource(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string DataSource, string Parent, bool Overwrite, C1.Win.ImportServices.ReportingService4.DataSourceDefinition Definition, C1.Win.ImportServices.ReportingService4.Property[] Properties) {
            CreateDataSourceRequest inValue = new CreateDataSourceRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            inValue.Parent = Parent;
            inValue.Overwrite = Overwrite;
            inValue.Definition = Definition;
            inValue.Properties = Properties;
            // The interface cast reaches the explicit member, which does the channel call.
            CreateDataSourceResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).CreateDataSource(inValue);
            return retVal.ServerInfoHeader;
        }
    }
}
