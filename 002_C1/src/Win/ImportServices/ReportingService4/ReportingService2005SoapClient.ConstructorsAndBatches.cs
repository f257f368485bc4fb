/*
 * Wraps the ReportingService2005Soap contract in a WCF ClientBase proxy and offers each operation
 * in three calling styles: a blocking call, a Begin/End pair, and an event-based xxxAsync call
 * with a matching xxxCompleted event. Each public wrapper copies its arguments into a generated
 * request object and casts the client to the interface. That reaches an explicit implementation
 * which forwards to base.Channel, and the wrapper then splits the response into out parameters
 * plus the ServerInfoHeader it returns. The event-based path hands three lazily cached delegates
 * to ClientBase.InvokeAsync, which calls the OnBegin adapter, then the OnEnd adapter, and finally
 * posts the OnCompleted callback that raises the event. The channel and the cached delegates are
 * per-instance state that every operation on one client shares.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        /// <summary>
        /// ClientBase finds the endpoint for the ReportingService2005Soap contract in the
        /// application configuration, so binding and address both come from config; construction
        /// throws if configuration cannot resolve a single matching endpoint.
        /// </summary>
        public ReportingService2005SoapClient() {
        }

        /// <summary>
        /// Picks the endpoint element with this name from configuration, which is how to choose one
        /// when several endpoints serve the same contract.
        /// </summary>
        public ReportingService2005SoapClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }

        /// <summary>
        /// Keeps the binding and behaviors of the named configuration endpoint but replaces its
        /// address with remoteAddress, given here as a URI string.
        /// </summary>
        public ReportingService2005SoapClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }

        /// <summary>
        /// Same as the string overload, except that an EndpointAddress can carry identity and
        /// address headers along with the URI.
        /// </summary>
        public ReportingService2005SoapClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }

        /// <summary>
        /// Needs no configuration file at all, because the caller builds the binding and the
        /// address in code.
        /// </summary>
        public ReportingService2005SoapClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }

        /// <summary>
        /// Each Completed event reports the outcome of the xxxAsync call of the same name: Results,
        /// Error, Cancelled and the caller's UserState arrive through the typed event args. The
        /// handler runs on the synchronization context captured when the Async call started, which
        /// for a UI thread means the handler can touch controls directly.
        /// </summary>
        public event System.EventHandler<ListSecureMethodsCompletedEventArgs> ListSecureMethodsCompleted;

        public event System.EventHandler<CreateBatchCompletedEventArgs> CreateBatchCompleted;

        public event System.EventHandler<CancelBatchCompletedEventArgs> CancelBatchCompleted;

        public event System.EventHandler<ExecuteBatchCompletedEventArgs> ExecuteBatchCompleted;

        public event System.EventHandler<GetSystemPropertiesCompletedEventArgs> GetSystemPropertiesCompleted;

        public event System.EventHandler<SetSystemPropertiesCompletedEventArgs> SetSystemPropertiesCompleted;

        public event System.EventHandler<DeleteItemCompletedEventArgs> DeleteItemCompleted;

        public event System.EventHandler<MoveItemCompletedEventArgs> MoveItemCompleted;

        public event System.EventHandler<ListChildrenCompletedEventArgs> ListChildrenCompleted;

        public event System.EventHandler<ListDependentItemsCompletedEventArgs> ListDependentItemsCompleted;

        public event System.EventHandler<GetPropertiesCompletedEventArgs> GetPropertiesCompleted;

        public event System.EventHandler<SetPropertiesCompletedEventArgs> SetPropertiesCompleted;

        public event System.EventHandler<GetItemTypeCompletedEventArgs> GetItemTypeCompleted;

        public event System.EventHandler<CreateFolderCompletedEventArgs> CreateFolderCompleted;

        public event System.EventHandler<CreateReportCompletedEventArgs> CreateReportCompleted;

        public event System.EventHandler<GetReportDefinitionCompletedEventArgs> GetReportDefinitionCompleted;

        public event System.EventHandler<SetReportDefinitionCompletedEventArgs> SetReportDefinitionCompleted;

        public event System.EventHandler<CreateResourceCompletedEventArgs> CreateResourceCompleted;

        public event System.EventHandler<SetResourceContentsCompletedEventArgs> SetResourceContentsCompleted;

        public event System.EventHandler<GetResourceContentsCompletedEventArgs> GetResourceContentsCompleted;

        public event System.EventHandler<GetReportParametersCompletedEventArgs> GetReportParametersCompleted;

        public event System.EventHandler<SetReportParametersCompletedEventArgs> SetReportParametersCompleted;

        public event System.EventHandler<CreateLinkedReportCompletedEventArgs> CreateLinkedReportCompleted;

        public event System.EventHandler<GetReportLinkCompletedEventArgs> GetReportLinkCompleted;

        public event System.EventHandler<SetReportLinkCompletedEventArgs> SetReportLinkCompleted;

        public event System.EventHandler<GetRenderResourceCompletedEventArgs> GetRenderResourceCompleted;

        public event System.EventHandler<SetExecutionOptionsCompletedEventArgs> SetExecutionOptionsCompleted;

        public event System.EventHandler<GetExecutionOptionsCompletedEventArgs> GetExecutionOptionsCompleted;

        public event System.EventHandler<SetCacheOptionsCompletedEventArgs> SetCacheOptionsCompleted;

        public event System.EventHandler<GetCacheOptionsCompletedEventArgs> GetCacheOptionsCompleted;

        public event System.EventHandler<UpdateReportExecutionSnapshotCompletedEventArgs> UpdateReportExecutionSnapshotCompleted;

        public event System.EventHandler<FlushCacheCompletedEventArgs> FlushCacheCompleted;

        public event System.EventHandler<ListJobsCompletedEventArgs> ListJobsCompleted;

        public event System.EventHandler<CancelJobCompletedEventArgs> CancelJobCompleted;

        public event System.EventHandler<CreateDataSourceCompletedEventArgs> CreateDataSourceCompleted;

        public event System.EventHandler<GetDataSourceContentsCompletedEventArgs> GetDataSourceContentsCompleted;

        public event System.EventHandler<SetDataSourceContentsCompletedEventArgs> SetDataSourceContentsCompleted;

        public event System.EventHandler<EnableDataSourceCompletedEventArgs> EnableDataSourceCompleted;

        public event System.EventHandler<DisableDataSourceCompletedEventArgs> DisableDataSourceCompleted;

        public event System.EventHandler<SetItemDataSourcesCompletedEventArgs> SetItemDataSourcesCompleted;

        public event System.EventHandler<GetItemDataSourcesCompletedEventArgs> GetItemDataSourcesCompleted;

        public event System.EventHandler<GetItemDataSourcePromptsCompletedEventArgs> GetItemDataSourcePromptsCompleted;

        public event System.EventHandler<CreateReportHistorySnapshotCompletedEventArgs> CreateReportHistorySnapshotCompleted;

        public event System.EventHandler<SetReportHistoryOptionsCompletedEventArgs> SetReportHistoryOptionsCompleted;

        public event System.EventHandler<GetReportHistoryOptionsCompletedEventArgs> GetReportHistoryOptionsCompleted;

        public event System.EventHandler<SetReportHistoryLimitCompletedEventArgs> SetReportHistoryLimitCompleted;

        public event System.EventHandler<GetReportHistoryLimitCompletedEventArgs> GetReportHistoryLimitCompleted;

        public event System.EventHandler<ListReportHistoryCompletedEventArgs> ListReportHistoryCompleted;

        public event System.EventHandler<DeleteReportHistorySnapshotCompletedEventArgs> DeleteReportHistorySnapshotCompleted;

        public event System.EventHandler<FindItemsCompletedEventArgs> FindItemsCompleted;

        public event System.EventHandler<CreateScheduleCompletedEventArgs> CreateScheduleCompleted;

        public event System.EventHandler<DeleteScheduleCompletedEventArgs> DeleteScheduleCompleted;

        public event System.EventHandler<SetSchedulePropertiesCompletedEventArgs> SetSchedulePropertiesCompleted;

        public event System.EventHandler<GetSchedulePropertiesCompletedEventArgs> GetSchedulePropertiesCompleted;

        public event System.EventHandler<ListScheduledReportsCompletedEventArgs> ListScheduledReportsCompleted;

        public event System.EventHandler<ListSchedulesCompletedEventArgs> ListSchedulesCompleted;

        public event System.EventHandler<PauseScheduleCompletedEventArgs> PauseScheduleCompleted;

        public event System.EventHandler<ResumeScheduleCompletedEventArgs> ResumeScheduleCompleted;

        public event System.EventHandler<CreateSubscriptionCompletedEventArgs> CreateSubscriptionCompleted;

        public event System.EventHandler<CreateDataDrivenSubscriptionCompletedEventArgs> CreateDataDrivenSubscriptionCompleted;

        public event System.EventHandler<SetSubscriptionPropertiesCompletedEventArgs> SetSubscriptionPropertiesCompleted;

        public event System.EventHandler<SetDataDrivenSubscriptionPropertiesCompletedEventArgs> SetDataDrivenSubscriptionPropertiesCompleted;

        public event System.EventHandler<GetSubscriptionPropertiesCompletedEventArgs> GetSubscriptionPropertiesCompleted;

        public event System.EventHandler<GetDataDrivenSubscriptionPropertiesCompletedEventArgs> GetDataDrivenSubscriptionPropertiesCompleted;

        public event System.EventHandler<DeleteSubscriptionCompletedEventArgs> DeleteSubscriptionCompleted;

        public event System.EventHandler<PrepareQueryCompletedEventArgs> PrepareQueryCompleted;

        public event System.EventHandler<GetExtensionSettingsCompletedEventArgs> GetExtensionSettingsCompleted;

        public event System.EventHandler<ValidateExtensionSettingsCompletedEventArgs> ValidateExtensionSettingsCompleted;

        public event System.EventHandler<ListSubscriptionsCompletedEventArgs> ListSubscriptionsCompleted;

        public event System.EventHandler<ListSubscriptionsUsingDataSourceCompletedEventArgs> ListSubscriptionsUsingDataSourceCompleted;

        public event System.EventHandler<ListExtensionsCompletedEventArgs> ListExtensionsCompleted;

        public event System.EventHandler<ListEventsCompletedEventArgs> ListEventsCompleted;

        public event System.EventHandler<FireEventCompletedEventArgs> FireEventCompleted;

        public event System.EventHandler<ListTasksCompletedEventArgs> ListTasksCompleted;

        public event System.EventHandler<ListRolesCompletedEventArgs> ListRolesCompleted;

        public event System.EventHandler<CreateRoleCompletedEventArgs> CreateRoleCompleted;

        public event System.EventHandler<DeleteRoleCompletedEventArgs> DeleteRoleCompleted;

        public event System.EventHandler<GetRolePropertiesCompletedEventArgs> GetRolePropertiesCompleted;

        public event System.EventHandler<SetRolePropertiesCompletedEventArgs> SetRolePropertiesCompleted;

        public event System.EventHandler<GetSystemPoliciesCompletedEventArgs> GetSystemPoliciesCompleted;

        public event System.EventHandler<SetSystemPoliciesCompletedEventArgs> SetSystemPoliciesCompleted;

        public event System.EventHandler<GetPoliciesCompletedEventArgs> GetPoliciesCompleted;

        public event System.EventHandler<SetPoliciesCompletedEventArgs> SetPoliciesCompleted;

        public event System.EventHandler<InheritParentSecurityCompletedEventArgs> InheritParentSecurityCompleted;

        public event System.EventHandler<GetSystemPermissionsCompletedEventArgs> GetSystemPermissionsCompleted;

        public event System.EventHandler<GetPermissionsCompletedEventArgs> GetPermissionsCompleted;

        public event System.EventHandler<LogonUserCompletedEventArgs> LogonUserCompleted;

        public event System.EventHandler<LogoffCompletedEventArgs> LogoffCompleted;

        public event System.EventHandler<CreateModelCompletedEventArgs> CreateModelCompleted;

        public event System.EventHandler<GetModelDefinitionCompletedEventArgs> GetModelDefinitionCompleted;

        public event System.EventHandler<SetModelDefinitionCompletedEventArgs> SetModelDefinitionCompleted;

        public event System.EventHandler<ListModelPerspectivesCompletedEventArgs> ListModelPerspectivesCompleted;

        public event System.EventHandler<GetUserModelCompletedEventArgs> GetUserModelCompleted;

        public event System.EventHandler<ListModelItemChildrenCompletedEventArgs> ListModelItemChildrenCompleted;

        public event System.EventHandler<GetModelItemPermissionsCompletedEventArgs> GetModelItemPermissionsCompleted;

        public event System.EventHandler<GetModelItemPoliciesCompletedEventArgs> GetModelItemPoliciesCompleted;

        public event System.EventHandler<SetModelItemPoliciesCompletedEventArgs> SetModelItemPoliciesCompleted;

        public event System.EventHandler<InheritModelItemParentSecurityCompletedEventArgs> InheritModelItemParentSecurityCompleted;

        public event System.EventHandler<RemoveAllModelItemPoliciesCompletedEventArgs> RemoveAllModelItemPoliciesCompleted;

        public event System.EventHandler<SetModelDrillthroughReportsCompletedEventArgs> SetModelDrillthroughReportsCompleted;

        public event System.EventHandler<ListModelDrillthroughReportsCompletedEventArgs> ListModelDrillthroughReportsCompleted;

        public event System.EventHandler<GenerateModelCompletedEventArgs> GenerateModelCompleted;

        public event System.EventHandler<RegenerateModelCompletedEventArgs> RegenerateModelCompleted;

        /// <summary>
        /// Explicit interface implementation, so it is reachable only through a
        /// ReportingService2005Soap reference and stays out of the class's normal surface.
        /// base.Channel is the proxy ClientBase builds; the first call opens it, and this is where
        /// the message goes over the wire.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListSecureMethodsResponse ReportingService2005Soap.ListSecureMethods(ListSecureMethodsRequest request) {
            return base.Channel.ListSecureMethods(request);
        }

        /// <summary>
        /// Blocking form: waits for the reply, returns the method list through the out parameter
        /// and the header as the return value. Service faults and transport failures come back as
        /// exceptions from the channel call rather than through these values.
        /// </summary>
        public ServerInfoHeader ListSecureMethods(out string[] ListSecureMethodsResult) {
            ListSecureMethodsRequest inValue = new ListSecureMethodsRequest();
            // Casting to the interface is the only route to the explicit implementation above; no
            // public overload accepts a request object.
            ListSecureMethodsResponse retVal = ((ReportingService2005Soap)(this)).ListSecureMethods(inValue);
            ListSecureMethodsResult = retVal.ListSecureMethodsResult;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Starts the send without blocking; callback runs when the reply is ready, and asyncState
        /// comes back on the IAsyncResult for the caller's own bookkeeping.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginListSecureMethods(ListSecureMethodsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListSecureMethods(request, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListSecureMethods(System.AsyncCallback callback, object asyncState) {
            ListSecureMethodsRequest inValue = new ListSecureMethodsRequest();
            return ((ReportingService2005Soap)(this)).BeginListSecureMethods(inValue, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListSecureMethodsResponse ReportingService2005Soap.EndListSecureMethods(System.IAsyncResult result) {
            return base.Channel.EndListSecureMethods(result);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndListSecureMethods(System.IAsyncResult result, out string[] ListSecureMethodsResult) {
            ListSecureMethodsResponse retVal = ((ReportingService2005Soap)(this)).EndListSecureMethods(result);
            ListSecureMethodsResult = retVal.ListSecureMethodsResult;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Adapter with the ClientBase.BeginOperationDelegate signature. It ignores inValues
        /// because ListSecureMethodsAsync passes null for it.
        /// </summary>
        private System.IAsyncResult OnBeginListSecureMethods(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginListSecureMethods(callback, asyncState);
        }

        /// <summary>
        /// Adapter with the EndOperationDelegate signature, run by InvokeAsync once the call has
        /// finished. The default value exists only to give the local an initial value;
        /// EndListSecureMethods always overwrites it through the out parameter.
        /// </summary>
        private object[] OnEndListSecureMethods(System.IAsyncResult result) {
            string[] ListSecureMethodsResult = this.GetDefaultValueForInitialization<string[]>();
            ServerInfoHeader retVal = this.EndListSecureMethods(result, out ListSecureMethodsResult);
            // This array becomes e.Results for ListSecureMethodsCompletedEventArgs, with the
            // method list at index 0 and the header at index 1.
            return new object[] {
                    ListSecureMethodsResult,
                    retVal};
        }

        /// <summary>
        /// InvokeAsync posts this SendOrPostCallback when the operation ends. Its state is the
        /// InvokeAsyncCompletedEventArgs holding the Results array from OnEndListSecureMethods,
        /// plus Error, Cancelled and UserState.
        /// </summary>
        private void OnListSecureMethodsCompleted(object state) {
            // With no subscriber, the outcome and any Error are dropped here, because nothing else
            // observes an event-based call.
            if ((this.ListSecureMethodsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                // Rewraps the same four values in the operation-specific args type that the
                // event's handler signature requires.
                this.ListSecureMethodsCompleted(this, new ListSecureMethodsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Convenience overload; handlers then see a null UserState.
        /// </summary>
        public void ListSecureMethodsAsync() {
            this.ListSecureMethodsAsync(null);
        }

        /// <summary>
        /// Returns at once, and the result arrives only through ListSecureMethodsCompleted.
        /// userState is handed back unchanged so that a handler can tell overlapping calls apart.
        /// </summary>
        public void ListSecureMethodsAsync(object userState) {
            // The three delegates are built on the first call and reused by every later call on
            // this instance, so repeated Async calls allocate no new delegates.
            if ((this.onBeginListSecureMethodsDelegate == null)) {
                this.onBeginListSecureMethodsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListSecureMethods);
            }
            if ((this.onEndListSecureMethodsDelegate == null)) {
                this.onEndListSecureMethodsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListSecureMethods);
            }
            if ((this.onListSecureMethodsCompletedDelegate == null)) {
                this.onListSecureMethodsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListSecureMethodsCompleted);
            }
            // inValues is null because the operation has no arguments. InvokeAsync runs the begin
            // delegate, runs the end delegate on completion, and then posts the completed callback
            // with the collected results or the exception.
            base.InvokeAsync(this.onBeginListSecureMethodsDelegate, null, this.onEndListSecureMethodsDelegate, this.onListSecureMethodsCompletedDelegate, userState);
        }

        /// <summary>
        /// Forwards CreateBatch to the channel; like the other explicit members, it is reached only
        /// through the interface cast.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateBatchResponse ReportingService2005Soap.CreateBatch(CreateBatchRequest request) {
            return base.Channel.CreateBatch(request);
        }

        /// <summary>
        /// Sends an empty request and returns the server-issued batch identifier through BatchID,
        /// copied straight from the response field of the same name. CancelBatch and ExecuteBatch
        /// below take a BatchHeader rather than this string.
        /// </summary>
        public ServerInfoHeader CreateBatch(out string BatchID) {
            CreateBatchRequest inValue = new CreateBatchRequest();
            CreateBatchResponse retVal = ((ReportingService2005Soap)(this)).CreateBatch(inValue);
            BatchID = retVal.BatchID;
            return retVal.ServerInfoHeader;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateBatch(CreateBatchRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateBatch(request, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateBatch(System.AsyncCallback callback, object asyncState) {
            CreateBatchRequest inValue = new CreateBatchRequest();
            return ((ReportingService2005Soap)(this)).BeginCreateBatch(inValue, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateBatchResponse ReportingService2005Soap.EndCreateBatch(System.IAsyncResult result) {
            return base.Channel.EndCreateBatch(result);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateBatch(System.IAsyncResult result, out string BatchID) {
            CreateBatchResponse retVal = ((ReportingService2005Soap)(this)).EndCreateBatch(result);
            BatchID = retVal.BatchID;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Ignores inValues, since CreateBatchAsync passes null.
        /// </summary>
        private System.IAsyncResult OnBeginCreateBatch(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginCreateBatch(callback, asyncState);
        }

        private object[] OnEndCreateBatch(System.IAsyncResult result) {
            // Initial value only. The out call replaces it, and the array below puts BatchID at
            // index 0 and the header at index 1 for CreateBatchCompletedEventArgs.
            string BatchID = this.GetDefaultValueForInitialization<string>();
            ServerInfoHeader retVal = this.EndCreateBatch(result, out BatchID);
            return new object[] {
                    BatchID,
                    retVal};
        }

        /// <summary>
        /// Raised through the captured context; without a CreateBatchCompleted subscriber, the new
        /// batch ID never reaches the caller.
        /// </summary>
        private void OnCreateBatchCompleted(object state) {
            if ((this.CreateBatchCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateBatchCompleted(this, new CreateBatchCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Starts CreateBatch with a null UserState.
        /// </summary>
        public void CreateBatchAsync() {
            this.CreateBatchAsync(null);
        }

        /// <summary>
        /// Uses the same lazy delegate caching as ListSecureMethodsAsync, but with its own
        /// CreateBatch fields, so concurrent operations of different kinds never share a delegate.
        /// </summary>
        public void CreateBatchAsync(object userState) {
            if ((this.onBeginCreateBatchDelegate == null)) {
                this.onBeginCreateBatchDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateBatch);
            }
            if ((this.onEndCreateBatchDelegate == null)) {
                this.onEndCreateBatchDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateBatch);
            }
            if ((this.onCreateBatchCompletedDelegate == null)) {
                this.onCreateBatchCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateBatchCompleted);
            }
            // A null inValues matches OnBeginCreateBatch, which reads nothing from it.
            base.InvokeAsync(this.onBeginCreateBatchDelegate, null, this.onEndCreateBatchDelegate, this.onCreateBatchCompletedDelegate, userState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CancelBatchResponse ReportingService2005Soap.CancelBatch(CancelBatchRequest request) {
            return base.Channel.CancelBatch(request);
        }

        /// <summary>
        /// The BatchHeader travels as a field of the request. The response carries nothing but the
        /// server header, so there are no out parameters.
        /// </summary>
        public ServerInfoHeader CancelBatch(BatchHeader BatchHeader) {
            CancelBatchRequest inValue = new CancelBatchRequest();
            inValue.BatchHeader = BatchHeader;
            CancelBatchResponse retVal = ((ReportingService2005Soap)(this)).CancelBatch(inValue);
            return retVal.ServerInfoHeader;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCancelBatch(CancelBatchRequest request, System.AsyncCallback callback, object asyncState) {
            // Non-blocking send; the caller supplies the callback and the state object.
            return base.Channel.BeginCancelBatch(request, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCancelBatch(BatchHeader BatchHeader, System.AsyncCallback callback, object asyncState) {
            CancelBatchRequest inValue = new CancelBatchRequest();
            inValue.BatchHeader = BatchHeader;
            return ((ReportingService2005Soap)(this)).BeginCancelBatch(inValue, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CancelBatchResponse ReportingService2005Soap.EndCancelBatch(System.IAsyncResult result) {
            // Completes the channel call and rethrows any fault.
            return base.Channel.EndCancelBatch(result);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCancelBatch(System.IAsyncResult result) {
            CancelBatchResponse retVal = ((ReportingService2005Soap)(this)).EndCancelBatch(result);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Example: CancelBatchAsync(h, s) sends inValues = { h }, so inValues[0] is h. A null
        /// header survives the cast as null, while an object of any other type would throw
        /// InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginCancelBatch(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            return this.BeginCancelBatch(BatchHeader, callback, asyncState);
        }

        /// <summary>
        /// Only the header comes back, so Results has exactly one element.
        /// </summary>
        private object[] OnEndCancelBatch(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndCancelBatch(result);
            return new object[] {
                    retVal};
        }

        /// <summary>
        /// Raises CancelBatchCompleted on the captured context, and only when a handler is
        /// attached.
        /// </summary>
        private void OnCancelBatchCompleted(object state) {
            if ((this.CancelBatchCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CancelBatchCompleted(this, new CancelBatchCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Convenience overload that passes a null userState.
        /// </summary>
        public void CancelBatchAsync(BatchHeader BatchHeader) {
            this.CancelBatchAsync(BatchHeader, null);
        }

        /// <summary>
        /// Same lazy delegate setup as the other Async methods, using the CancelBatch-specific
        /// fields.
        /// </summary>
        public void CancelBatchAsync(BatchHeader BatchHeader, object userState) {
            if ((this.onBeginCancelBatchDelegate == null)) {
                this.onBeginCancelBatchDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCancelBatch);
            }
            if ((this.onEndCancelBatchDelegate == null)) {
                this.onEndCancelBatchDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCancelBatch);
            }
            if ((this.onCancelBatchCompletedDelegate == null)) {
                this.onCancelBatchCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCancelBatchCompleted);
            }
            // The one-element array must keep BatchHeader at index 0, because OnBeginCancelBatch
            // reads it from that position.
            base.InvokeAsync(this.onBeginCancelBatchDelegate, new object[] {
                        BatchHeader}, this.onEndCancelBatchDelegate, this.onCancelBatchCompletedDelegate, userState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ExecuteBatchResponse ReportingService2005Soap.ExecuteBatch(ExecuteBatchRequest request) {
            return base.Channel.ExecuteBatch(request);
        }

        /// <summary>
        /// Same shape as CancelBatch: the caller's BatchHeader goes into the request, and only the
        /// server header comes back.
        /// </summary>
        public ServerInfoHeader ExecuteBatch(BatchHeader BatchHeader) {
            ExecuteBatchRequest inValue = new ExecuteBatchRequest();
            inValue.BatchHeader = BatchHeader;
            ExecuteBatchResponse retVal = ((ReportingService2005Soap)(this)).ExecuteBatch(inValue);
            return retVal.ServerInfoHeader;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginExecuteBatch(ExecuteBatchRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginExecuteBatch(request, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginExecuteBatch(BatchHeader BatchHeader, System.AsyncCallback callback, object asyncState) {
            ExecuteBatchRequest inValue = new ExecuteBatchRequest();
            inValue.BatchHeader = BatchHeader;
            return ((ReportingService2005Soap)(this)).BeginExecuteBatch(inValue, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ExecuteBatchResponse ReportingService2005Soap.EndExecuteBatch(System.IAsyncResult result) {
            return base.Channel.EndExecuteBatch(result);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndExecuteBatch(System.IAsyncResult result) {
            ExecuteBatchResponse retVal = ((ReportingService2005Soap)(this)).EndExecuteBatch(result);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Reads the BatchHeader that ExecuteBatchAsync stored at inValues[0]; a null header passes
        /// through the cast unchanged.
        /// </summary>
        private System.IAsyncResult OnBeginExecuteBatch(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            return this.BeginExecuteBatch(BatchHeader, callback, asyncState);
        }

        /// <summary>
        /// Yields a one-element Results array holding just the header.
        /// </summary>
        private object[] OnEndExecuteBatch(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndExecuteBatch(result);
            return new object[] {
                    retVal};
        }

        /// <summary>
        /// Delivers the outcome to ExecuteBatchCompleted handlers; with no subscriber, success and
        /// failure alike go unreported.
        /// </summary>
        private void OnExecuteBatchCompleted(object state) {
            if ((this.ExecuteBatchCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ExecuteBatchCompleted(this, new ExecuteBatchCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Starts ExecuteBatch with no user state.
        /// </summary>
        public void ExecuteBatchAsync(BatchHeader BatchHeader) {
            this.ExecuteBatchAsync(BatchHeader, null);
        }

        /// <summary>
        /// Caches ExecuteBatch's own begin, end and completion delegates the first time it runs,
        /// then reuses them.
        /// </summary>
        public void ExecuteBatchAsync(BatchHeader BatchHeader, object userState) {
            if ((this.onBeginExecuteBatchDelegate == null)) {
                this.onBeginExecuteBatchDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginExecuteBatch);
            }
            if ((this.onEndExecuteBatchDelegate == null)) {
                this.onEndExecuteBatchDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndExecuteBatch);
            }
            if ((this.onExecuteBatchCompletedDelegate == null)) {
                this.onExecuteBatchCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnExecuteBatchCompleted);
            }
            // BatchHeader sits alone at index 0 of inValues, which is where OnBeginExecuteBatch
            // expects it.
            base.InvokeAsync(this.onBeginExecuteBatchDelegate, new object[] {
                        BatchHeader}, this.onEndExecuteBatchDelegate, this.onExecuteBatchCompletedDelegate, userState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetSystemPropertiesResponse ReportingService2005Soap.GetSystemProperties(GetSystemPropertiesRequest request) {
            return base.Channel.GetSystemProperties(request);
        }

        /// <summary>
        /// Sends the caller's Property array as the request's Properties field and returns the
        /// server's answer through Values, together with the header.
        /// </summary>
        public ServerInfoHeader GetSystemProperties(Property[] Properties, out Property[] Values) {
            GetSystemPropertiesRequest inValue = new GetSystemPropertiesRequest();
            inValue.Properties = Properties;
            GetSystemPropertiesResponse retVal = ((ReportingService2005Soap)(this)).GetSystemProperties(inValue);
            Values = retVal.Values;
            return retVal.ServerInfoHeader;
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetSystemProperties(GetSystemPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetSystemProperties(request, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetSystemProperties(Property[] Properties, System.AsyncCallback callback, object asyncState) {
            GetSystemPropertiesRequest inValue = new GetSystemPropertiesRequest();
            inValue.Properties = Properties;
            return ((ReportingService2005Soap)(this)).BeginGetSystemProperties(inValue, callback, asyncState);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetSystemPropertiesResponse ReportingService2005Soap.EndGetSystemProperties(System.IAsyncResult result) {
            return base.Channel.EndGetSystemProperties(result);
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetSystemProperties(System.IAsyncResult result, out Property[] Values) {
            GetSystemPropertiesResponse retVal = ((ReportingService2005Soap)(this)).EndGetSystemProperties(result);
            Values = retVal.Values;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// The single inValues entry is the Properties array from GetSystemPropertiesAsync. A null
        /// array stays null through the cast and is sent as is.
        /// </summary>
        private System.IAsyncResult OnBeginGetSystemProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            Property[] Properties = ((Property[])(inValues[0]));
            return this.BeginGetSystemProperties(Properties, callback, asyncState);
        }

        private object[] OnEndGetSystemProperties(System.IAsyncResult result) {
            // Initial value only, overwritten by EndGetSystemProperties. The array below puts
            // Values at index 0 and the header at index 1.
            Property[] Values = this.GetDefaultValueForInitialization<Property[]>();
            ServerInfoHeader retVal = this.EndGetSystemProperties(result, out Values);
            return new object[] {
                    Values,
                    retVal};
        }

        /// <summary>
        /// Raises GetSystemPropertiesCompleted with the typed args built from the posted state;
        /// nothing happens if no handler is attached.
        /// </summary>
        private void OnGetSystemPropertiesCompleted(object state) {
            if ((this.GetSystemPropertiesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetSystemPropertiesCompleted(this, new GetSystemPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Convenience overload with a null userState.
        /// </summary>
        public void GetSystemPropertiesAsync(Property[] Properties) {
            this.GetSystemPropertiesAsync(Properties, null);
        }

        /// <summary>
        /// Lazily creates and caches the three GetSystemProperties delegates, in the same way as
        /// the other Async methods.
        /// </summary>
        public void GetSystemPropertiesAsync(Property[] Properties, object userState) {
            if ((this.onBeginGetSystemPropertiesDelegate == null)) {
                this.onBeginGetSystemPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetSystemProperties);
            }
            if ((this.onEndGetSystemPropertiesDelegate == null)) {
                this.onEndGetSystemPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetSystemProperties);
            }
            if ((this.onGetSystemPropertiesCompletedDelegate == null)) {
                this.onGetSystemPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetSystemPropertiesCompleted);
            }
            // Properties is wrapped as inValues[0], the index OnBeginGetSystemProperties reads it
            // back from.
            base.InvokeAsync(this.onBeginGetSystemPropertiesDelegate, new object[] {
                        Properties}, this.onEndGetSystemPropertiesDelegate, this.onGetSystemPropertiesCompletedDelegate, userState);
        }
    }
}
