/*
 * Wraps the report-history operations of a SOAP reporting-server client in three calling styles: a
 * blocking call, a Begin/End pair, and an event-based Async method. Each public overload copies
 * its separate arguments into a request wrapper, sends it through the explicit interface member
 * that forwards to the ClientBase channel, and then unpacks the response wrapper into out
 * parameters, returning its ServerInfoHeader. The Async methods box their arguments and pass them
 * to ClientBase.InvokeAsync together with three cached delegates. The OnBegin helper unboxes the
 * arguments for the Begin overload, the OnEnd helper packs End's outputs into an object array, and
 * the OnCompleted helper raises the matching Completed event. Those delegate fields are kept per
 * client instance and reused by later calls of the same operation.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>, C1.Win.ImportServices.ReportingService4.ReportingService2005Soap {
        /// <summary>
        /// This explicit interface member is reachable only through a ReportingService2005Soap
        /// reference. It hands the IAsyncResult straight to the channel, so result must be the one
        /// returned by the matching Begin call on this client's channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetItemDataSourcePromptsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetItemDataSourcePrompts(System.IAsyncResult result) {
            return base.Channel.EndGetItemDataSourcePrompts(result);
        }
        
        /// <summary>
        /// This public End overload casts this to the interface, because an explicit member cannot
        /// be called on this directly. It then splits the response wrapper into the
        /// DataSourcePrompts out value and the returned header. If End throws, the out value never
        /// reaches the caller.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetItemDataSourcePrompts(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.DataSourcePrompt[] DataSourcePrompts) {
            C1.Win.ImportServices.ReportingService4.GetItemDataSourcePromptsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetItemDataSourcePrompts(result);
            DataSourcePrompts = retVal.DataSourcePrompts;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// This is the begin step handed to InvokeAsync. inValues is the one-element array built in
        /// GetItemDataSourcePromptsAsync, so index 0 holds the item path; a null entry casts to a
        /// null string without error.
        /// </summary>
        private System.IAsyncResult OnBeginGetItemDataSourcePrompts(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string item = ((string)(inValues[0]));
            return this.BeginGetItemDataSourcePrompts(item, callback, asyncState);
        }
        
        /// <summary>
        /// This is the end step handed to InvokeAsync. The returned array is laid out as
        /// [DataSourcePrompts, header], and that index order becomes e.Results for
        /// GetItemDataSourcePromptsCompletedEventArgs, so reordering it shifts what each index
        /// holds.
        /// </summary>
        private object[] OnEndGetItemDataSourcePrompts(System.IAsyncResult result) {
            // GetDefaultValueForInitialization yields default(T), here null. The out argument on
            // the next line replaces it whenever End returns normally.
            C1.Win.ImportServices.ReportingService4.DataSourcePrompt[] DataSourcePrompts = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.DataSourcePrompt[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetItemDataSourcePrompts(result, out DataSourcePrompts);
            return new object[] {
                    DataSourcePrompts,
                    retVal};
        }
        
        /// <summary>
        /// ClientBase posts this callback once the operation has ended. state carries the OnEnd
        /// array, any exception, and the cancel flag. With no subscriber on the event, the fetched
        /// results are simply dropped.
        /// </summary>
        private void OnGetItemDataSourcePromptsCompleted(object state) {
            if ((this.GetItemDataSourcePromptsCompleted != null)) {
                // The state object is the completion args that InvokeAsync builds for its
                // SendOrPostCallback, so this cast matches what ClientBase supplies.
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                // Error, Cancelled and UserState are forwarded unchanged. A handler should test
                // Error first, because after a failure the results array may not be present.
                this.GetItemDataSourcePromptsCompleted(this, new C1.Win.ImportServices.ReportingService4.GetItemDataSourcePromptsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// This overload passes a null userState, so overlapping calls cannot be told apart by
        /// e.UserState in the Completed handler.
        /// </summary>
        public void GetItemDataSourcePromptsAsync(string Item) {
            this.GetItemDataSourcePromptsAsync(Item, null);
        }
        
        /// <summary>
        /// This method returns at once. The outcome arrives later through
        /// GetItemDataSourcePromptsCompleted, which ClientBase raises through the synchronization
        /// context it captured for the call.
        /// </summary>
        public void GetItemDataSourcePromptsAsync(string Item, object userState) {
            // Each of the three delegates is built the first time it is needed and stored in a
            // field. Later calls on the same client reuse those instances instead of allocating
            // new ones.
            if ((this.onBeginGetItemDataSourcePromptsDelegate == null)) {
                this.onBeginGetItemDataSourcePromptsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetItemDataSourcePrompts);
            }
            if ((this.onEndGetItemDataSourcePromptsDelegate == null)) {
                this.onEndGetItemDataSourcePromptsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetItemDataSourcePrompts);
            }
            if ((this.onGetItemDataSourcePromptsCompletedDelegate == null)) {
                this.onGetItemDataSourcePromptsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetItemDataSourcePromptsCompleted);
            }
            // Item is boxed into a one-element array, and its slot must stay at index 0 because
            // OnBeginGetItemDataSourcePrompts reads it there. userState travels through unchanged
            // to e.UserState.
            base.InvokeAsync(this.onBeginGetItemDataSourcePromptsDelegate, new object[] {
                        Item}, this.onEndGetItemDataSourcePromptsDelegate, this.onGetItemDataSourcePromptsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// This blocking explicit member sends the request wrapper over the channel supplied by
        /// ClientBase and returns the raw response wrapper; the public overload below unpacks it.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.CreateReportHistorySnapshot(C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotRequest request) {
            return base.Channel.CreateReportHistorySnapshot(request);
        }
        
        /// <summary>
        /// BatchHeader and Report go into a new request wrapper. After the exchange, HistoryID and
        /// Warnings are copied out of the response and the header is returned. A fault from the
        /// channel propagates before any out value is assigned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader CreateReportHistorySnapshot(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, out string HistoryID, out C1.Win.ImportServices.ReportingService4.Warning[] Warnings) {
            C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            // The cast reaches the explicit member above. Without it, the name would resolve only
            // among the public overloads, none of which takes a request wrapper.
            C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).CreateReportHistorySnapshot(inValue);
            HistoryID = retVal.HistoryID;
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// This explicit Begin member starts the exchange on the channel. callback and asyncState
        /// are passed through so the caller's completion logic sees its own state.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginCreateReportHistorySnapshot(C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateReportHistorySnapshot(request, callback, asyncState);
        }
        
        /// <summary>
        /// This overload builds the same request wrapper as the blocking version and starts the
        /// call without waiting. Pair it with EndCreateReportHistorySnapshot on the IAsyncResult it
        /// returns.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateReportHistorySnapshot(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginCreateReportHistorySnapshot(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// This explicit End member blocks until the exchange finishes if it has not already, and
        /// returns the raw response wrapper or rethrows the fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndCreateReportHistorySnapshot(System.IAsyncResult result) {
            return base.Channel.EndCreateReportHistorySnapshot(result);
        }
        
        /// <summary>
        /// HistoryID and Warnings are copied from the response wrapper in the same way as the
        /// blocking overload, so both styles yield identical values for the same response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndCreateReportHistorySnapshot(System.IAsyncResult result, out string HistoryID, out C1.Win.ImportServices.ReportingService4.Warning[] Warnings) {
            C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndCreateReportHistorySnapshot(result);
            HistoryID = retVal.HistoryID;
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// inValues comes from CreateReportHistorySnapshotAsync, with BatchHeader at index 0 and
        /// Report at index 1. An object of a different type in either slot throws
        /// InvalidCastException inside the begin step.
        /// </summary>
        private System.IAsyncResult OnBeginCreateReportHistorySnapshot(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            return this.BeginCreateReportHistorySnapshot(BatchHeader, Report, callback, asyncState);
        }
        
        /// <summary>
        /// The results array is laid out as [HistoryID, Warnings, header], at indices 0, 1 and 2.
        /// CreateReportHistorySnapshotCompletedEventArgs receives it as e.Results in exactly that
        /// order.
        /// </summary>
        private object[] OnEndCreateReportHistorySnapshot(System.IAsyncResult result) {
            string HistoryID = base.GetDefaultValueForInitialization<string>();
            C1.Win.ImportServices.ReportingService4.Warning[] Warnings = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Warning[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndCreateReportHistorySnapshot(result, out HistoryID, out Warnings);
            return new object[] {
                    HistoryID,
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Only when the event has a subscriber is the state cast and wrapped. Otherwise the
        /// snapshot result, including any error, goes unreported.
        /// </summary>
        private void OnCreateReportHistorySnapshotCompleted(object state) {
            if ((this.CreateReportHistorySnapshotCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateReportHistorySnapshotCompleted(this, new C1.Win.ImportServices.ReportingService4.CreateReportHistorySnapshotCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// This overload passes a null userState, leaving e.UserState null in the Completed
        /// handler.
        /// </summary>
        public void CreateReportHistorySnapshotAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report) {
            this.CreateReportHistorySnapshotAsync(BatchHeader, Report, null);
        }
        
        /// <summary>
        /// This method returns at once. The new history ID and warnings reach the caller only
        /// through CreateReportHistorySnapshotCompleted.
        /// </summary>
        public void CreateReportHistorySnapshotAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, object userState) {
            // These delegate fields are filled on the first call and then reused. The null checks
            // keep each instance from being rebuilt on later calls.
            if ((this.onBeginCreateReportHistorySnapshotDelegate == null)) {
                this.onBeginCreateReportHistorySnapshotDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateReportHistorySnapshot);
            }
            if ((this.onEndCreateReportHistorySnapshotDelegate == null)) {
                this.onEndCreateReportHistorySnapshotDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateReportHistorySnapshot);
            }
            if ((this.onCreateReportHistorySnapshotCompletedDelegate == null)) {
                this.onCreateReportHistorySnapshotCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateReportHistorySnapshotCompleted);
            }
            // The array order, BatchHeader then Report, must match the indices read in
            // OnBeginCreateReportHistorySnapshot. Swapping the entries would make the BatchHeader
            // cast fail on a string.
            base.InvokeAsync(this.onBeginCreateReportHistorySnapshotDelegate, new object[] {
                        BatchHeader,
                        Report}, this.onEndCreateReportHistorySnapshotDelegate, this.onCreateReportHistorySnapshotCompletedDelegate, userState);
        }
        
        /// <summary>
        /// This explicit member sends the SetReportHistoryOptions request wrapper through the
        /// channel and returns its response wrapper unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetReportHistoryOptions(C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsRequest request) {
            return base.Channel.SetReportHistoryOptions(request);
        }
        
        /// <summary>
        /// All five arguments are copied into the request wrapper. The response has no data besides
        /// the header, so the header is the only thing returned; a fault propagates as an
        /// exception.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetReportHistoryOptions(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool EnableManualSnapshotCreation, bool KeepExecutionSnapshots, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.EnableManualSnapshotCreation = EnableManualSnapshotCreation;
            inValue.KeepExecutionSnapshots = KeepExecutionSnapshots;
            inValue.Item = Item;
            // The cast is needed because the explicit member is visible only through the interface
            // type.
            C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetReportHistoryOptions(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetReportHistoryOptions(C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetReportHistoryOptions(request, callback, asyncState);
        }
        
        /// <summary>
        /// This overload fills the request wrapper exactly as the blocking version does before
        /// starting the exchange. Pair it with EndSetReportHistoryOptions on the returned
        /// IAsyncResult.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetReportHistoryOptions(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool EnableManualSnapshotCreation, bool KeepExecutionSnapshots, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.EnableManualSnapshotCreation = EnableManualSnapshotCreation;
            inValue.KeepExecutionSnapshots = KeepExecutionSnapshots;
            inValue.Item = Item;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetReportHistoryOptions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// This explicit End member completes the exchange started with the matching Begin and
        /// rethrows any fault it raised.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetReportHistoryOptions(System.IAsyncResult result) {
            return base.Channel.EndSetReportHistoryOptions(result);
        }
        
        /// <summary>
        /// Only the header is unpacked, since this operation yields nothing else to the caller.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetReportHistoryOptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetReportHistoryOptions(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// inValues holds BatchHeader, Report, two bools and Item at indices 0 to 4. Indices 2 and
        /// 3 are both boxed bools, so swapping them would still cast cleanly but would silently
        /// exchange EnableManualSnapshotCreation and KeepExecutionSnapshots.
        /// </summary>
        private System.IAsyncResult OnBeginSetReportHistoryOptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            bool EnableManualSnapshotCreation = ((bool)(inValues[2]));
            bool KeepExecutionSnapshots = ((bool)(inValues[3]));
            C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item = ((C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference)(inValues[4]));
            return this.BeginSetReportHistoryOptions(BatchHeader, Report, EnableManualSnapshotCreation, KeepExecutionSnapshots, Item, callback, asyncState);
        }
        
        /// <summary>
        /// A one-element array [header] is returned, so e.Results for
        /// SetReportHistoryOptionsCompletedEventArgs has a single entry at index 0.
        /// </summary>
        private object[] OnEndSetReportHistoryOptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetReportHistoryOptions(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// SetReportHistoryOptionsCompleted is raised only if someone has subscribed. Error and
        /// Cancelled are passed on unchanged.
        /// </summary>
        private void OnSetReportHistoryOptionsCompleted(object state) {
            if ((this.SetReportHistoryOptionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetReportHistoryOptionsCompleted(this, new C1.Win.ImportServices.ReportingService4.SetReportHistoryOptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// This overload passes a null userState to the full Async overload.
        /// </summary>
        public void SetReportHistoryOptionsAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool EnableManualSnapshotCreation, bool KeepExecutionSnapshots, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            this.SetReportHistoryOptionsAsync(BatchHeader, Report, EnableManualSnapshotCreation, KeepExecutionSnapshots, Item, null);
        }
        
        /// <summary>
        /// This method returns immediately. Success or failure of the option change is reported
        /// only through SetReportHistoryOptionsCompleted.
        /// </summary>
        public void SetReportHistoryOptionsAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool EnableManualSnapshotCreation, bool KeepExecutionSnapshots, C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item, object userState) {
            // Each delegate is created at most once per client while its field is null, and is
            // then shared by every later SetReportHistoryOptionsAsync call.
            if ((this.onBeginSetReportHistoryOptionsDelegate == null)) {
                this.onBeginSetReportHistoryOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetReportHistoryOptions);
            }
            if ((this.onEndSetReportHistoryOptionsDelegate == null)) {
                this.onEndSetReportHistoryOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetReportHistoryOptions);
            }
            if ((this.onSetReportHistoryOptionsCompletedDelegate == null)) {
                this.onSetReportHistoryOptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetReportHistoryOptionsCompleted);
            }
            // The two bools are boxed here and unboxed by position in
            // OnBeginSetReportHistoryOptions. The order EnableManualSnapshotCreation,
            // KeepExecutionSnapshots must stay aligned with indices 2 and 3 there.
            base.InvokeAsync(this.onBeginSetReportHistoryOptionsDelegate, new object[] {
                        BatchHeader,
                        Report,
                        EnableManualSnapshotCreation,
                        KeepExecutionSnapshots,
                        Item}, this.onEndSetReportHistoryOptionsDelegate, this.onSetReportHistoryOptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// This explicit member sends the GetReportHistoryOptions request wrapper over the channel
        /// and returns the response wrapper without unpacking it.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetReportHistoryOptions(C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsRequest request) {
            return base.Channel.GetReportHistoryOptions(request);
        }
        
        /// <summary>
        /// Only Report is sent. The two flags and Item are read back from the response into out
        /// parameters, and the header is returned. If the call throws, none of the outs reach the
        /// caller.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetReportHistoryOptions(string Report, out bool EnableManualSnapshotCreation, out bool KeepExecutionSnapshots, out C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsRequest();
            inValue.Report = Report;
            // Casting to the interface selects the explicit member that accepts the request
            // wrapper.
            C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetReportHistoryOptions(inValue);
            EnableManualSnapshotCreation = retVal.EnableManualSnapshotCreation;
            KeepExecutionSnapshots = retVal.KeepExecutionSnapshots;
            Item = retVal.Item;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetReportHistoryOptions(C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetReportHistoryOptions(request, callback, asyncState);
        }
        
        /// <summary>
        /// This overload builds a request that carries only Report and starts the exchange.
        /// EndGetReportHistoryOptions with the returned IAsyncResult collects the outputs.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetReportHistoryOptions(string Report, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsRequest();
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetReportHistoryOptions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// This explicit End member waits for or finishes the exchange and returns the raw response
        /// wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetReportHistoryOptions(System.IAsyncResult result) {
            return base.Channel.EndGetReportHistoryOptions(result);
        }
        
        /// <summary>
        /// The three outputs are copied from the response in the same order as the blocking
        /// overload, so both styles give identical values for one response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetReportHistoryOptions(System.IAsyncResult result, out bool EnableManualSnapshotCreation, out bool KeepExecutionSnapshots, out C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item) {
            C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetReportHistoryOptions(result);
            EnableManualSnapshotCreation = retVal.EnableManualSnapshotCreation;
            KeepExecutionSnapshots = retVal.KeepExecutionSnapshots;
            Item = retVal.Item;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Report is read from index 0 of the array built in GetReportHistoryOptionsAsync.
        /// </summary>
        private System.IAsyncResult OnBeginGetReportHistoryOptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginGetReportHistoryOptions(Report, callback, asyncState);
        }
        
        /// <summary>
        /// Here the locals start at false, false and null, and End overwrites them. The result
        /// array is [EnableManualSnapshotCreation, KeepExecutionSnapshots, Item, header], so the
        /// header sits at index 3.
        /// </summary>
        private object[] OnEndGetReportHistoryOptions(System.IAsyncResult result) {
            bool EnableManualSnapshotCreation = base.GetDefaultValueForInitialization<bool>();
            bool KeepExecutionSnapshots = base.GetDefaultValueForInitialization<bool>();
            C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference Item = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ScheduleDefinitionOrReference>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetReportHistoryOptions(result, out EnableManualSnapshotCreation, out KeepExecutionSnapshots, out Item);
            return new object[] {
                    EnableManualSnapshotCreation,
                    KeepExecutionSnapshots,
                    Item,
                    retVal};
        }
        
        /// <summary>
        /// GetReportHistoryOptionsCompleted receives the four-entry array when the call succeeds.
        /// Handlers should check Error before indexing into the results.
        /// </summary>
        private void OnGetReportHistoryOptionsCompleted(object state) {
            if ((this.GetReportHistoryOptionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetReportHistoryOptionsCompleted(this, new C1.Win.ImportServices.ReportingService4.GetReportHistoryOptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// This overload passes a null userState to the full Async overload.
        /// </summary>
        public void GetReportHistoryOptionsAsync(string Report) {
            this.GetReportHistoryOptionsAsync(Report, null);
        }
        
        /// <summary>
        /// This method returns at once. The options come back only through
        /// GetReportHistoryOptionsCompleted, in the order fixed by OnEndGetReportHistoryOptions.
        /// </summary>
        public void GetReportHistoryOptionsAsync(string Report, object userState) {
            // The delegates are created on the first call and kept in fields for reuse by later
            // calls on this client.
            if ((this.onBeginGetReportHistoryOptionsDelegate == null)) {
                this.onBeginGetReportHistoryOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetReportHistoryOptions);
            }
            if ((this.onEndGetReportHistoryOptionsDelegate == null)) {
                this.onEndGetReportHistoryOptionsDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetReportHistoryOptions);
            }
            if ((this.onGetReportHistoryOptionsCompletedDelegate == null)) {
                this.onGetReportHistoryOptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetReportHistoryOptionsCompleted);
            }
            // Report is boxed as the only element, matching index 0 in
            // OnBeginGetReportHistoryOptions. userState flows through to e.UserState.
            base.InvokeAsync(this.onBeginGetReportHistoryOptionsDelegate, new object[] {
                        Report}, this.onEndGetReportHistoryOptionsDelegate, this.onGetReportHistoryOptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// This explicit member sends the SetReportHistoryLimit request wrapper through the channel
        /// and returns the response wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetReportHistoryLimit(C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitRequest request) {
            return base.Channel.SetReportHistoryLimit(request);
        }
        
        /// <summary>
        /// UseSystem and HistoryLimit are copied into the request as given. No range check happens
        /// here, so any int, including zero or a negative value, is sent to the server as is.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetReportHistoryLimit(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool UseSystem, int HistoryLimit) {
            C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.UseSystem = UseSystem;
            inValue.HistoryLimit = HistoryLimit;
            // The cast is required to reach the explicit member, which is hidden from the class's
            // own member lookup.
            C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetReportHistoryLimit(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetReportHistoryLimit(C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetReportHistoryLimit(request, callback, asyncState);
        }
        
        /// <summary>
        /// This overload fills the same four request fields as the blocking version and starts the
        /// call. Finish it with EndSetReportHistoryLimit on the returned IAsyncResult.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetReportHistoryLimit(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool UseSystem, int HistoryLimit, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitRequest inValue = new C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.UseSystem = UseSystem;
            inValue.HistoryLimit = HistoryLimit;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetReportHistoryLimit(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// This explicit End member completes the exchange and rethrows any fault from it.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetReportHistoryLimit(System.IAsyncResult result) {
            return base.Channel.EndSetReportHistoryLimit(result);
        }
        
        /// <summary>
        /// Only the header is returned, because the response carries nothing else used here.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetReportHistoryLimit(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetReportHistoryLimit(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// The array from SetReportHistoryLimitAsync holds BatchHeader, Report, UseSystem and
        /// HistoryLimit at indices 0 to 3. The (int) unbox at index 3 succeeds because a boxed int
        /// is stored there; a boxed long in that slot would throw InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginSetReportHistoryLimit(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            bool UseSystem = ((bool)(inValues[2]));
            int HistoryLimit = ((int)(inValues[3]));
            return this.BeginSetReportHistoryLimit(BatchHeader, Report, UseSystem, HistoryLimit, callback, asyncState);
        }
        
        /// <summary>
        /// The single-element array [header] becomes e.Results for
        /// SetReportHistoryLimitCompletedEventArgs.
        /// </summary>
        private object[] OnEndSetReportHistoryLimit(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetReportHistoryLimit(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// SetReportHistoryLimitCompleted is raised only if it has a subscriber. Otherwise the
        /// outcome, including an error, is dropped.
        /// </summary>
        private void OnSetReportHistoryLimitCompleted(object state) {
            if ((this.SetReportHistoryLimitCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetReportHistoryLimitCompleted(this, new C1.Win.ImportServices.ReportingService4.SetReportHistoryLimitCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// This overload passes a null userState to the full Async overload.
        /// </summary>
        public void SetReportHistoryLimitAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool UseSystem, int HistoryLimit) {
            this.SetReportHistoryLimitAsync(BatchHeader, Report, UseSystem, HistoryLimit, null);
        }
        
        /// <summary>
        /// This method returns immediately. Completion is reported through
        /// SetReportHistoryLimitCompleted on the context ClientBase captured.
        /// </summary>
        public void SetReportHistoryLimitAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Report, bool UseSystem, int HistoryLimit, object userState) {
            // These three delegate fields are set on the first call and then shared by all later
            // calls of this operation on the client.
            if ((this.onBeginSetReportHistoryLimitDelegate == null)) {
                this.onBeginSetReportHistoryLimitDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetReportHistoryLimit);
            }
            if ((this.onEndSetReportHistoryLimitDelegate == null)) {
                this.onEndSetReportHistoryLimitDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetReportHistoryLimit);
            }
            if ((this.onSetReportHistoryLimitCompletedDelegate == null)) {
                this.onSetReportHistoryLimitCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetReportHistoryLimitCompleted);
            }
            // The order here fixes the indices read in OnBeginSetReportHistoryLimit. UseSystem is
            // at index 2 and HistoryLimit at index 3, boxed as bool and int.
            base.InvokeAsync(this.onBeginSetReportHistoryLimitDelegate, new object[] {
                        BatchHeader,
                        Report,
                        UseSystem,
                        HistoryLimit}, this.onEndSetReportHistoryLimitDelegate, this.onSetReportHistoryLimitCompletedDelegate, userState);
        }
        
        /// <summary>
        /// This explicit member sends the GetReportHistoryLimit request wrapper over the channel
        /// and returns the response wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetReportHistoryLimit(C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitRequest request) {
            return base.Channel.GetReportHistoryLimit(request);
        }
        
        /// <summary>
        /// Only Report is sent. HistoryLimit, IsSystem and SystemLimit are copied verbatim from the
        /// response, and the header is returned; no value is adjusted or checked here.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetReportHistoryLimit(string Report, out int HistoryLimit, out bool IsSystem, out int SystemLimit) {
            C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitRequest();
            inValue.Report = Report;
            // Casting to the interface reaches the explicit member that accepts the request
            // wrapper.
            C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetReportHistoryLimit(inValue);
            HistoryLimit = retVal.HistoryLimit;
            IsSystem = retVal.IsSystem;
            SystemLimit = retVal.SystemLimit;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetReportHistoryLimit(C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetReportHistoryLimit(request, callback, asyncState);
        }
        
        /// <summary>
        /// This overload builds a request carrying only Report and starts the exchange.
        /// EndGetReportHistoryLimit on the returned IAsyncResult yields the three limit values.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetReportHistoryLimit(string Report, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitRequest inValue = new C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitRequest();
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetReportHistoryLimit(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// This explicit End member blocks until the exchange is finished and returns the raw
        /// response wrapper, or rethrows its fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetReportHistoryLimit(System.IAsyncResult result) {
            return base.Channel.EndGetReportHistoryLimit(result);
        }
        
        /// <summary>
        /// The three out values are assigned in the same way as the blocking overload, so either
        /// style returns the same numbers for one response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetReportHistoryLimit(System.IAsyncResult result, out int HistoryLimit, out bool IsSystem, out int SystemLimit) {
            C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetReportHistoryLimit(result);
            HistoryLimit = retVal.HistoryLimit;
            IsSystem = retVal.IsSystem;
            SystemLimit = retVal.SystemLimit;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Report is read from index 0, matching the one-element array built in
        /// GetReportHistoryLimitAsync.
        /// </summary>
        private System.IAsyncResult OnBeginGetReportHistoryLimit(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginGetReportHistoryLimit(Report, callback, asyncState);
        }
        
        /// <summary>
        /// Here the locals start at 0, false and 0, and End replaces them. For example, a response
        /// with HistoryLimit 10, IsSystem false and SystemLimit 60 yields {10, false, 60, header},
        /// with the header at index 3.
        /// </summary>
        private object[] OnEndGetReportHistoryLimit(System.IAsyncResult result) {
            int HistoryLimit = base.GetDefaultValueForInitialization<int>();
            bool IsSystem = base.GetDefaultValueForInitialization<bool>();
            int SystemLimit = base.GetDefaultValueForInitialization<int>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetReportHistoryLimit(result, out HistoryLimit, out IsSystem, out SystemLimit);
            return new object[] {
                    HistoryLimit,
                    IsSystem,
                    SystemLimit,
                    retVal};
        }
        
        /// <summary>
        /// GetReportHistoryLimitCompleted receives the four-entry array on success. With no
        /// subscriber, the values are discarded.
        /// </summary>
        private void OnGetReportHistoryLimitCompleted(object state) {
            if ((this.GetReportHistoryLimitCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetReportHistoryLimitCompleted(this, new C1.Win.ImportServices.ReportingService4.GetReportHistoryLimitCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// This overload passes a null userState to the full Async overload.
        /// </summary>
        public void GetReportHistoryLimitAsync(string Report) {
            this.GetReportHistoryLimitAsync(Report, null);
        }
        
        /// <summary>
        /// This method returns at once. The limits are delivered only through
        /// GetReportHistoryLimitCompleted, in the order set by OnEndGetReportHistoryLimit.
        /// </summary>
        public void GetReportHistoryLimitAsync(string Report, object userState) {
            // The delegates are created the first time this method runs on the client and reused
            // on every later call.
            if ((this.onBeginGetReportHistoryLimitDelegate == null)) {
                this.onBeginGetReportHistoryLimitDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetReportHistoryLimit);
            }
            if ((this.onEndGetReportHistoryLimitDelegate == null)) {
                this.onEndGetReportHistoryLimitDelegate = new System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetReportHistoryLimit);
            }
            if ((this.onGetReportHistoryLimitCompletedDelegate == null)) {
                this.onGetReportHistoryLimitCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetReportHistoryLimitCompleted);
            }
            // Report is the only boxed argument, read back at index 0 in
            // OnBeginGetReportHistoryLimit. userState reaches e.UserState unchanged.
            base.InvokeAsync(this.onBeginGetReportHistoryLimitDelegate, new object[] {
                        Report}, this.onEndGetReportHistoryLimitDelegate, this.onGetReportHistoryLimitCompletedDelegate, userState);
        }
        
        /// <summary>
        /// This explicit member sends the ListReportHistory request wrapper through the channel and
        /// returns its response wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListReportHistoryResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListReportHistory(C1.Win.ImportServices.ReportingService4.ListReportHistoryRequest request) {
            return base.Channel.ListReportHistory(request);
        }
        
        /// <summary>
        /// Only Report is sent. The snapshot array from the response is handed out as-is through
        /// ReportHistory, and the header is returned. If the call throws, ReportHistory is not
        /// assigned for the caller.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListReportHistory(string Report, out C1.Win.ImportServices.ReportingService4.ReportHistorySnapshot[] ReportHistory) {
            C1.Win.ImportServices.ReportingService4.ListReportHistoryRequest inValue = new C1.Win.ImportServices.ReportingService4.ListReportHistoryRequest();
            inValue.Report = Report;
            // The cast is needed to call the explicit interface member from inside the class.
            C1.Win.ImportServices.ReportingService4.ListReportHistoryResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListReportHistory(inValue);
            ReportHistory = retVal.ReportHistory;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListReportHistory(C1.Win.ImportServices.ReportingService4.ListReportHistoryRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListReportHistory(request, callback, asyncState);
        }
        
        /// <summary>
        /// This overload builds a request carrying only Report and starts the listing. Pair it with
        /// EndListReportHistory on the returned IAsyncResult.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListReportHistory(string Report, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListReportHistoryRequest inValue = new C1.Win.ImportServices.ReportingService4.ListReportHistoryRequest();
            inValue.Report = Report;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListReportHistory(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// This explicit End member completes the listing exchange and returns the raw response
        /// wrapper, or rethrows its fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListReportHistoryResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListReportHistory(System.IAsyncResult result) {
            return base.Channel.EndListReportHistory(result);
        }
        
        /// <summary>
        /// ReportHistory is taken straight from the response wrapper, matching what the blocking
        /// ListReportHistory overload yields for the same response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListReportHistory(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.ReportHistorySnapshot[] ReportHistory) {
            C1.Win.ImportServices.ReportingService4.ListReportHistoryResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListReportHistory(result);
            ReportHistory = retVal.ReportHistory;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// This is the begin step for InvokeAsync, which reads Report from index 0 of its argument
        /// array.
        /// </summary>
        private System.IAsyncResult OnBeginListReportHistory(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            return this.BeginListReportHistory(Report, callback, asyncState);
        }
        
        /// <summary>
        /// ReportHistory starts as null and End overwrites it. The result array is [ReportHistory,
        /// header], so the snapshot array is at index 0 and the header at index 1.
        /// </summary>
        private object[] OnEndListReportHistory(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ReportHistorySnapshot[] ReportHistory = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ReportHistorySnapshot[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListReportHistory(result, out ReportHistory);
            return new object[] {
                    ReportHistory,
                    retVal};
        }
    }
}
#pragma warning restore 1591
