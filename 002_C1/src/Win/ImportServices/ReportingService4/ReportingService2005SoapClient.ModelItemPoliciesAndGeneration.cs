/*
 * Exposes seven report-server model operations as several call shapes over one WCF channel:
 * setting, inheriting and clearing model item policies, setting and listing drillthrough reports,
 * and generating or regenerating a model. It also has an asynchronous starter for reading model
 * item policies. A synchronous method packs its arguments into a request message and calls the
 * matching explicit interface member, which passes it to base.Channel. It then returns the
 * response's ServerInfoHeader, plus any out data. Each XxxAsync method caches three delegates and
 * hands them to ClientBase.InvokeAsync, which runs the OnBegin adapter, then the OnEnd adapter,
 * then posts the Completed handler that raises the public event.
 */
#pragma warning disable 1591

namespace C1.Win.ImportServices.ReportingService4 {
    
    
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        /// <summary>
        /// Starts a model item policy read without blocking. Model and ModelItemID are boxed into
        /// an object array in that order, and the begin adapter has to index it the same way.
        /// userState is carried through to the completion event args, so a caller can match
        /// overlapping calls to their results.
        /// </summary>
        public void GetModelItemPoliciesAsync(string Model, string ModelItemID, object userState) {
            // Each of the three delegates is built on first use and then kept in its field, so
            // repeated calls reuse the same instances instead of allocating new ones.
            if ((this.onBeginGetModelItemPoliciesDelegate == null)) {
                this.onBeginGetModelItemPoliciesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetModelItemPolicies);
            }
            if ((this.onEndGetModelItemPoliciesDelegate == null)) {
                this.onEndGetModelItemPoliciesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetModelItemPolicies);
            }
            // The completion step has to be a SendOrPostCallback because InvokeAsync posts it to
            // the synchronization context captured when the call started, rather than invoking it
            // on the channel's thread.
            if ((this.onGetModelItemPoliciesCompletedDelegate == null)) {
                this.onGetModelItemPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetModelItemPoliciesCompleted);
            }
            // InvokeAsync calls the begin delegate with the packed array, the end delegate once
            // the channel finishes, and then the completion callback; this method returns at once
            // without waiting for any of them.
            base.InvokeAsync(this.onBeginGetModelItemPoliciesDelegate, new object[] {
                        Model,
                        ModelItemID}, this.onEndGetModelItemPoliciesDelegate, this.onGetModelItemPoliciesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member and the only place in this operation that touches
        /// base.Channel, so every public shape of SetModelItemPolicies funnels through here. The
        /// Advanced browsable state hides it from default member lists.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetModelItemPoliciesResponse ReportingService2005Soap.SetModelItemPolicies(SetModelItemPoliciesRequest request) {
            return base.Channel.SetModelItemPolicies(request);
        }
        
        /// <summary>
        /// Blocking form. Channel and SOAP faults surface to the caller as exceptions. No argument
        /// is checked here, so null values go into the request as they are. Only the response's
        /// ServerInfoHeader is handed back.
        /// </summary>
        public ServerInfoHeader SetModelItemPolicies(BatchHeader BatchHeader, string Model, string ModelItemID, Policy[] Policies) {
            SetModelItemPoliciesRequest inValue = new SetModelItemPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            inValue.Policies = Policies;
            // The cast to the interface is needed to reach the explicit member above, because that
            // member is not visible through this class's own type. It returns the response
            // message, of which only the header is kept.
            return ((ReportingService2005Soap)(this)).SetModelItemPolicies(inValue).ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin half of the interface pair. It forwards the request, callback and state straight
        /// to the channel, which owns the asynchronous I/O.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetModelItemPolicies(SetModelItemPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetModelItemPolicies(request, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the same request as the blocking form and returns the channel's IAsyncResult. The
        /// caller must later pass that result to EndSetModelItemPolicies to get the header, or to
        /// see a fault raised by the call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetModelItemPolicies(BatchHeader BatchHeader, string Model, string ModelItemID, Policy[] Policies, System.AsyncCallback callback, object asyncState) {
            SetModelItemPoliciesRequest inValue = new SetModelItemPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            inValue.Policies = Policies;
            return ((ReportingService2005Soap)(this)).BeginSetModelItemPolicies(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// End half at the interface level. It completes the channel operation and returns the
        /// whole response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetModelItemPoliciesResponse ReportingService2005Soap.EndSetModelItemPolicies(System.IAsyncResult result) {
            return base.Channel.EndSetModelItemPolicies(result);
        }
        
        /// <summary>
        /// Takes the IAsyncResult from BeginSetModelItemPolicies and unwraps the ServerInfoHeader.
        /// Any failure of the call is raised from here rather than from the Begin call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetModelItemPolicies(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndSetModelItemPolicies(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for InvokeAsync. It unpacks the object array built in
        /// SetModelItemPoliciesAsync by position, so indexes 0 to 3 must stay BatchHeader, Model,
        /// ModelItemID, Policies. Moving Policies breaks a cast at run time, but swapping the two
        /// strings would pass silently and target the wrong model or item.
        /// </summary>
        private System.IAsyncResult OnBeginSetModelItemPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            string ModelItemID = ((string)(inValues[2]));
            Policy[] Policies = ((Policy[])(inValues[3]));
            return this.BeginSetModelItemPolicies(BatchHeader, Model, ModelItemID, Policies, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter. InvokeAsync hands the returned array on as e.Results, so the single
        /// ServerInfoHeader sits at index 0 for the completion event args.
        /// </summary>
        private object[] OnEndSetModelItemPolicies(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndSetModelItemPolicies(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Runs on the posted callback. With no handler subscribed, the outcome of the call,
        /// including any error, is simply not reported anywhere.
        /// </summary>
        private void OnSetModelItemPoliciesCompleted(object state) {
            if ((this.SetModelItemPoliciesCompleted != null)) {
                // The state is the InvokeAsyncCompletedEventArgs supplied by InvokeAsync. Its
                // Results, Error, Cancelled and UserState are passed into the operation-specific
                // args. A failure in the begin or end step arrives here as Error instead of being
                // thrown to the caller of the Async method.
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetModelItemPoliciesCompleted(this, new SetModelItemPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload that passes a null userState. Several calls started this way cannot be told
        /// apart by their completion events.
        /// </summary>
        public void SetModelItemPoliciesAsync(BatchHeader BatchHeader, string Model, string ModelItemID, Policy[] Policies) {
            this.SetModelItemPoliciesAsync(BatchHeader, Model, ModelItemID, Policies, null);
        }
        
        /// <summary>
        /// Same lazy delegate caching as the other starters. The order of the four packed values
        /// below is the contract OnBeginSetModelItemPolicies relies on.
        /// </summary>
        public void SetModelItemPoliciesAsync(BatchHeader BatchHeader, string Model, string ModelItemID, Policy[] Policies, object userState) {
            if ((this.onBeginSetModelItemPoliciesDelegate == null)) {
                this.onBeginSetModelItemPoliciesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetModelItemPolicies);
            }
            if ((this.onEndSetModelItemPoliciesDelegate == null)) {
                this.onEndSetModelItemPoliciesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetModelItemPolicies);
            }
            if ((this.onSetModelItemPoliciesCompletedDelegate == null)) {
                this.onSetModelItemPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetModelItemPoliciesCompleted);
            }
            // The four values are boxed in parameter order. Adding or removing a parameter means
            // changing this array, the begin adapter's indexes and its casts together.
            base.InvokeAsync(this.onBeginSetModelItemPoliciesDelegate, new object[] {
                        BatchHeader,
                        Model,
                        ModelItemID,
                        Policies}, this.onEndSetModelItemPoliciesDelegate, this.onSetModelItemPoliciesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Interface-level call for making a model item take its security from its parent. It
        /// passes the request straight to the channel like the other explicit members.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        InheritModelItemParentSecurityResponse ReportingService2005Soap.InheritModelItemParentSecurity(InheritModelItemParentSecurityRequest request) {
            return base.Channel.InheritModelItemParentSecurity(request);
        }
        
        /// <summary>
        /// Blocking form. Unlike SetModelItemPolicies, the request carries no policy list, only the
        /// batch header, the model and the item ID.
        /// </summary>
        public ServerInfoHeader InheritModelItemParentSecurity(BatchHeader BatchHeader, string Model, string ModelItemID) {
            InheritModelItemParentSecurityRequest inValue = new InheritModelItemParentSecurityRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            // Goes through the explicit member by casting, the same as the other wrappers. The
            // response contributes only its header.
            return ((ReportingService2005Soap)(this)).InheritModelItemParentSecurity(inValue).ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginInheritModelItemParentSecurity(InheritModelItemParentSecurityRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginInheritModelItemParentSecurity(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half. It builds the three-field request and returns the channel's IAsyncResult,
        /// which EndInheritModelItemParentSecurity has to receive later.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginInheritModelItemParentSecurity(BatchHeader BatchHeader, string Model, string ModelItemID, System.AsyncCallback callback, object asyncState) {
            InheritModelItemParentSecurityRequest inValue = new InheritModelItemParentSecurityRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            return ((ReportingService2005Soap)(this)).BeginInheritModelItemParentSecurity(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        InheritModelItemParentSecurityResponse ReportingService2005Soap.EndInheritModelItemParentSecurity(System.IAsyncResult result) {
            return base.Channel.EndInheritModelItemParentSecurity(result);
        }
        
        /// <summary>
        /// Completes the call started by the matching Begin method. It returns only the header, and
        /// raises any failure of the call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndInheritModelItemParentSecurity(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndInheritModelItemParentSecurity(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter. Index 0 holds the batch header and indexes 1 and 2 the two strings, in
        /// the same order that InheritModelItemParentSecurityAsync packs them; a mismatch between
        /// the two strings would not be caught by the casts.
        /// </summary>
        private System.IAsyncResult OnBeginInheritModelItemParentSecurity(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            string ModelItemID = ((string)(inValues[2]));
            return this.BeginInheritModelItemParentSecurity(BatchHeader, Model, ModelItemID, callback, asyncState);
        }
        
        /// <summary>
        /// Wraps the header in a one-element array, so e.Results[0] is the ServerInfoHeader for
        /// this operation's completion args.
        /// </summary>
        private object[] OnEndInheritModelItemParentSecurity(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndInheritModelItemParentSecurity(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises InheritModelItemParentSecurityCompleted only if someone is subscribed, building
        /// its args from the InvokeAsync state.
        /// </summary>
        private void OnInheritModelItemParentSecurityCompleted(object state) {
            if ((this.InheritModelItemParentSecurityCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.InheritModelItemParentSecurityCompleted(this, new InheritModelItemParentSecurityCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Null userState overload. It forwards to the four-argument form.
        /// </summary>
        public void InheritModelItemParentSecurityAsync(BatchHeader BatchHeader, string Model, string ModelItemID) {
            this.InheritModelItemParentSecurityAsync(BatchHeader, Model, ModelItemID, null);
        }
        
        /// <summary>
        /// The three delegates are cached on first use. The array packed below has three entries
        /// that must line up with OnBeginInheritModelItemParentSecurity.
        /// </summary>
        public void InheritModelItemParentSecurityAsync(BatchHeader BatchHeader, string Model, string ModelItemID, object userState) {
            if ((this.onBeginInheritModelItemParentSecurityDelegate == null)) {
                this.onBeginInheritModelItemParentSecurityDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginInheritModelItemParentSecurity);
            }
            if ((this.onEndInheritModelItemParentSecurityDelegate == null)) {
                this.onEndInheritModelItemParentSecurityDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndInheritModelItemParentSecurity);
            }
            if ((this.onInheritModelItemParentSecurityCompletedDelegate == null)) {
                this.onInheritModelItemParentSecurityCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnInheritModelItemParentSecurityCompleted);
            }
            base.InvokeAsync(this.onBeginInheritModelItemParentSecurityDelegate, new object[] {
                        BatchHeader,
                        Model,
                        ModelItemID}, this.onEndInheritModelItemParentSecurityDelegate, this.onInheritModelItemParentSecurityCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Interface-level call for clearing model item policies. The request carries only a batch
        /// header and a model.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RemoveAllModelItemPoliciesResponse ReportingService2005Soap.RemoveAllModelItemPolicies(RemoveAllModelItemPoliciesRequest request) {
            return base.Channel.RemoveAllModelItemPolicies(request);
        }
        
        /// <summary>
        /// Blocking form. Because no item ID is part of the request, the call is addressed to the
        /// model as a whole rather than to one item. The header is the only result.
        /// </summary>
        public ServerInfoHeader RemoveAllModelItemPolicies(BatchHeader BatchHeader, string Model) {
            RemoveAllModelItemPoliciesRequest inValue = new RemoveAllModelItemPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            return ((ReportingService2005Soap)(this)).RemoveAllModelItemPolicies(inValue).ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginRemoveAllModelItemPolicies(RemoveAllModelItemPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginRemoveAllModelItemPolicies(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half with just the model and batch header. The IAsyncResult must go back through
        /// EndRemoveAllModelItemPolicies.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginRemoveAllModelItemPolicies(BatchHeader BatchHeader, string Model, System.AsyncCallback callback, object asyncState) {
            RemoveAllModelItemPoliciesRequest inValue = new RemoveAllModelItemPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            return ((ReportingService2005Soap)(this)).BeginRemoveAllModelItemPolicies(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RemoveAllModelItemPoliciesResponse ReportingService2005Soap.EndRemoveAllModelItemPolicies(System.IAsyncResult result) {
            return base.Channel.EndRemoveAllModelItemPolicies(result);
        }
        
        /// <summary>
        /// Finishes the channel call and returns the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndRemoveAllModelItemPolicies(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndRemoveAllModelItemPolicies(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter reading exactly two entries, index 0 as BatchHeader and index 1 as the
        /// model string, as packed by RemoveAllModelItemPoliciesAsync.
        /// </summary>
        private System.IAsyncResult OnBeginRemoveAllModelItemPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            return this.BeginRemoveAllModelItemPolicies(BatchHeader, Model, callback, asyncState);
        }
        
        /// <summary>
        /// One-element result array, with the header at index 0 of e.Results.
        /// </summary>
        private object[] OnEndRemoveAllModelItemPolicies(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndRemoveAllModelItemPolicies(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Converts the InvokeAsync state into RemoveAllModelItemPoliciesCompletedEventArgs when a
        /// handler is attached.
        /// </summary>
        private void OnRemoveAllModelItemPoliciesCompleted(object state) {
            if ((this.RemoveAllModelItemPoliciesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.RemoveAllModelItemPoliciesCompleted(this, new RemoveAllModelItemPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void RemoveAllModelItemPoliciesAsync(BatchHeader BatchHeader, string Model) {
            this.RemoveAllModelItemPoliciesAsync(BatchHeader, Model, null);
        }
        
        /// <summary>
        /// Caches the delegates and starts the call with a two-entry argument array. userState is
        /// passed through to the completion args.
        /// </summary>
        public void RemoveAllModelItemPoliciesAsync(BatchHeader BatchHeader, string Model, object userState) {
            if ((this.onBeginRemoveAllModelItemPoliciesDelegate == null)) {
                this.onBeginRemoveAllModelItemPoliciesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginRemoveAllModelItemPolicies);
            }
            if ((this.onEndRemoveAllModelItemPoliciesDelegate == null)) {
                this.onEndRemoveAllModelItemPoliciesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndRemoveAllModelItemPolicies);
            }
            if ((this.onRemoveAllModelItemPoliciesCompletedDelegate == null)) {
                this.onRemoveAllModelItemPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnRemoveAllModelItemPoliciesCompleted);
            }
            base.InvokeAsync(this.onBeginRemoveAllModelItemPoliciesDelegate, new object[] {
                        BatchHeader,
                        Model}, this.onEndRemoveAllModelItemPoliciesDelegate, this.onRemoveAllModelItemPoliciesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Interface-level call that sends a set of drillthrough reports for one model item.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetModelDrillthroughReportsResponse ReportingService2005Soap.SetModelDrillthroughReports(SetModelDrillthroughReportsRequest request) {
            return base.Channel.SetModelDrillthroughReports(request);
        }
        
        /// <summary>
        /// Blocking form. The Reports array goes into the request as given, and nothing here checks
        /// it for null or emptiness. Only the header comes back.
        /// </summary>
        public ServerInfoHeader SetModelDrillthroughReports(BatchHeader BatchHeader, string Model, string ModelItemID, ModelDrillthroughReport[] Reports) {
            SetModelDrillthroughReportsRequest inValue = new SetModelDrillthroughReportsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            inValue.Reports = Reports;
            return ((ReportingService2005Soap)(this)).SetModelDrillthroughReports(inValue).ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetModelDrillthroughReports(SetModelDrillthroughReportsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetModelDrillthroughReports(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half. It builds the same four-field request as the blocking form.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetModelDrillthroughReports(BatchHeader BatchHeader, string Model, string ModelItemID, ModelDrillthroughReport[] Reports, System.AsyncCallback callback, object asyncState) {
            SetModelDrillthroughReportsRequest inValue = new SetModelDrillthroughReportsRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            inValue.Reports = Reports;
            return ((ReportingService2005Soap)(this)).BeginSetModelDrillthroughReports(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetModelDrillthroughReportsResponse ReportingService2005Soap.EndSetModelDrillthroughReports(System.IAsyncResult result) {
            return base.Channel.EndSetModelDrillthroughReports(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetModelDrillthroughReports(System.IAsyncResult result) {
            return ((ReportingService2005Soap)(this)).EndSetModelDrillthroughReports(result).ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter. Index 3 must hold a ModelDrillthroughReport array, or the cast throws;
        /// indexes 1 and 2 are both strings, so their order only stays right while
        /// SetModelDrillthroughReportsAsync packs Model before ModelItemID.
        /// </summary>
        private System.IAsyncResult OnBeginSetModelDrillthroughReports(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            string ModelItemID = ((string)(inValues[2]));
            ModelDrillthroughReport[] Reports = ((ModelDrillthroughReport[])(inValues[3]));
            return this.BeginSetModelDrillthroughReports(BatchHeader, Model, ModelItemID, Reports, callback, asyncState);
        }
        
        /// <summary>
        /// Single header wrapped at index 0 for the completion args.
        /// </summary>
        private object[] OnEndSetModelDrillthroughReports(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndSetModelDrillthroughReports(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises SetModelDrillthroughReportsCompleted with the InvokeAsync results when a handler
        /// is subscribed.
        /// </summary>
        private void OnSetModelDrillthroughReportsCompleted(object state) {
            if ((this.SetModelDrillthroughReportsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetModelDrillthroughReportsCompleted(this, new SetModelDrillthroughReportsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void SetModelDrillthroughReportsAsync(BatchHeader BatchHeader, string Model, string ModelItemID, ModelDrillthroughReport[] Reports) {
            this.SetModelDrillthroughReportsAsync(BatchHeader, Model, ModelItemID, Reports, null);
        }
        
        /// <summary>
        /// Caches the delegates and packs BatchHeader, Model, ModelItemID and Reports in the order
        /// the begin adapter reads them.
        /// </summary>
        public void SetModelDrillthroughReportsAsync(BatchHeader BatchHeader, string Model, string ModelItemID, ModelDrillthroughReport[] Reports, object userState) {
            if ((this.onBeginSetModelDrillthroughReportsDelegate == null)) {
                this.onBeginSetModelDrillthroughReportsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetModelDrillthroughReports);
            }
            if ((this.onEndSetModelDrillthroughReportsDelegate == null)) {
                this.onEndSetModelDrillthroughReportsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetModelDrillthroughReports);
            }
            if ((this.onSetModelDrillthroughReportsCompletedDelegate == null)) {
                this.onSetModelDrillthroughReportsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetModelDrillthroughReportsCompleted);
            }
            base.InvokeAsync(this.onBeginSetModelDrillthroughReportsDelegate, new object[] {
                        BatchHeader,
                        Model,
                        ModelItemID,
                        Reports}, this.onEndSetModelDrillthroughReportsDelegate, this.onSetModelDrillthroughReportsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Interface-level read of the drillthrough reports for a model item. The response carries
        /// both the reports and the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListModelDrillthroughReportsResponse ReportingService2005Soap.ListModelDrillthroughReports(ListModelDrillthroughReportsRequest request) {
            return base.Channel.ListModelDrillthroughReports(request);
        }
        
        /// <summary>
        /// Blocking read. It sends no batch header, only the model and item ID. The response's
        /// report array is returned through the out parameter and the header as the return value.
        /// </summary>
        public ServerInfoHeader ListModelDrillthroughReports(string Model, string ModelItemID, out ModelDrillthroughReport[] Reports) {
            ListModelDrillthroughReportsRequest inValue = new ListModelDrillthroughReportsRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            // The full response is kept in a local here, unlike in the set operations, because two
            // of its fields are needed.
            ListModelDrillthroughReportsResponse retVal = ((ReportingService2005Soap)(this)).ListModelDrillthroughReports(inValue);
            Reports = retVal.Reports;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginListModelDrillthroughReports(ListModelDrillthroughReportsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListModelDrillthroughReports(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half with two string inputs and no batch header. The reports are only available
        /// from EndListModelDrillthroughReports.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListModelDrillthroughReports(string Model, string ModelItemID, System.AsyncCallback callback, object asyncState) {
            ListModelDrillthroughReportsRequest inValue = new ListModelDrillthroughReportsRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            return ((ReportingService2005Soap)(this)).BeginListModelDrillthroughReports(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListModelDrillthroughReportsResponse ReportingService2005Soap.EndListModelDrillthroughReports(System.IAsyncResult result) {
            return base.Channel.EndListModelDrillthroughReports(result);
        }
        
        /// <summary>
        /// Completes the read and splits the response: Reports gets the report array and the header
        /// is returned. A failed call throws before Reports is assigned.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndListModelDrillthroughReports(System.IAsyncResult result, out ModelDrillthroughReport[] Reports) {
            ListModelDrillthroughReportsResponse retVal = ((ReportingService2005Soap)(this)).EndListModelDrillthroughReports(result);
            Reports = retVal.Reports;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter. Index 0 is Model and index 1 is ModelItemID, matching the two-entry array
        /// from ListModelDrillthroughReportsAsync.
        /// </summary>
        private System.IAsyncResult OnBeginListModelDrillthroughReports(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            string ModelItemID = ((string)(inValues[1]));
            return this.BeginListModelDrillthroughReports(Model, ModelItemID, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter for an operation that has an out value. The result array holds two entries,
        /// not one.
        /// </summary>
        private object[] OnEndListModelDrillthroughReports(System.IAsyncResult result) {
            // GetDefaultValueForInitialization returns default(T), which is null for an array. It
            // only gives the local a value before the out call overwrites it.
            ModelDrillthroughReport[] Reports = base.GetDefaultValueForInitialization<ModelDrillthroughReport[]>();
            ServerInfoHeader retVal = this.EndListModelDrillthroughReports(result, out Reports);
            // Order matters to the event args: e.Results[0] is the report array and e.Results[1]
            // the header. This differs from the set operations, where index 0 is the header.
            return new object[] {
                    Reports,
                    retVal};
        }
        
        /// <summary>
        /// Raises ListModelDrillthroughReportsCompleted with the two-entry results when a handler
        /// is attached.
        /// </summary>
        private void OnListModelDrillthroughReportsCompleted(object state) {
            if ((this.ListModelDrillthroughReportsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListModelDrillthroughReportsCompleted(this, new ListModelDrillthroughReportsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListModelDrillthroughReportsAsync(string Model, string ModelItemID) {
            this.ListModelDrillthroughReportsAsync(Model, ModelItemID, null);
        }
        
        /// <summary>
        /// Caches the delegates and starts the read with a two-string array. userState is carried
        /// to the completion event.
        /// </summary>
        public void ListModelDrillthroughReportsAsync(string Model, string ModelItemID, object userState) {
            if ((this.onBeginListModelDrillthroughReportsDelegate == null)) {
                this.onBeginListModelDrillthroughReportsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListModelDrillthroughReports);
            }
            if ((this.onEndListModelDrillthroughReportsDelegate == null)) {
                this.onEndListModelDrillthroughReportsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListModelDrillthroughReports);
            }
            if ((this.onListModelDrillthroughReportsCompletedDelegate == null)) {
                this.onListModelDrillthroughReportsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListModelDrillthroughReportsCompleted);
            }
            base.InvokeAsync(this.onBeginListModelDrillthroughReportsDelegate, new object[] {
                        Model,
                        ModelItemID}, this.onEndListModelDrillthroughReportsDelegate, this.onListModelDrillthroughReportsCompletedDelegate, userState);
        }

        /// <summary>
        /// Interface-level call that asks the server to generate a model. The response carries
        /// warnings as well as the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GenerateModelResponse ReportingService2005Soap.GenerateModel(GenerateModelRequest request) {
            return base.Channel.GenerateModel(request);
        }
        
        /// <summary>
        /// Blocking form with five inputs. DataSource, Model and Parent are all strings, so passing
        /// them in the wrong order compiles and is sent as is. Warnings from the response are
        /// returned through the out parameter.
        /// </summary>
        public ServerInfoHeader GenerateModel(BatchHeader BatchHeader, string DataSource, string Model, string Parent, Property[] Properties, out Warning[] Warnings) {
            GenerateModelRequest inValue = new GenerateModelRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            inValue.Model = Model;
            inValue.Parent = Parent;
            inValue.Properties = Properties;
            GenerateModelResponse retVal = ((ReportingService2005Soap)(this)).GenerateModel(inValue);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGenerateModel(GenerateModelRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGenerateModel(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half. It builds the same five-field request as the blocking form.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGenerateModel(BatchHeader BatchHeader, string DataSource, string Model, string Parent, Property[] Properties, System.AsyncCallback callback, object asyncState) {
            GenerateModelRequest inValue = new GenerateModelRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.DataSource = DataSource;
            inValue.Model = Model;
            inValue.Parent = Parent;
            inValue.Properties = Properties;
            return ((ReportingService2005Soap)(this)).BeginGenerateModel(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GenerateModelResponse ReportingService2005Soap.EndGenerateModel(System.IAsyncResult result) {
            return base.Channel.EndGenerateModel(result);
        }
        
        /// <summary>
        /// Completes generation and returns the warnings through the out parameter. A failed call
        /// throws before Warnings is assigned.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGenerateModel(System.IAsyncResult result, out Warning[] Warnings) {
            GenerateModelResponse retVal = ((ReportingService2005Soap)(this)).EndGenerateModel(result);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter reading five entries. Indexes 1, 2 and 3 are the three strings in
        /// DataSource, Model, Parent order, so GenerateModelAsync must pack them exactly that way;
        /// a swap there would not be caught by the casts.
        /// </summary>
        private System.IAsyncResult OnBeginGenerateModel(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string DataSource = ((string)(inValues[1]));
            string Model = ((string)(inValues[2]));
            string Parent = ((string)(inValues[3]));
            Property[] Properties = ((Property[])(inValues[4]));
            return this.BeginGenerateModel(BatchHeader, DataSource, Model, Parent, Properties, callback, asyncState);
        }
        
        /// <summary>
        /// Same two-entry shape as the drillthrough read: e.Results[0] is the Warning array and
        /// e.Results[1] the header. The default value only satisfies definite assignment.
        /// </summary>
        private object[] OnEndGenerateModel(System.IAsyncResult result) {
            Warning[] Warnings = base.GetDefaultValueForInitialization<Warning[]>();
            ServerInfoHeader retVal = this.EndGenerateModel(result, out Warnings);
            return new object[] {
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Raises GenerateModelCompleted with the InvokeAsync state when a handler is subscribed.
        /// </summary>
        private void OnGenerateModelCompleted(object state) {
            if ((this.GenerateModelCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GenerateModelCompleted(this, new GenerateModelCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void GenerateModelAsync(BatchHeader BatchHeader, string DataSource, string Model, string Parent, Property[] Properties) {
            this.GenerateModelAsync(BatchHeader, DataSource, Model, Parent, Properties, null);
        }
        
        /// <summary>
        /// Caches the delegates and packs the five inputs in the order OnBeginGenerateModel indexes
        /// them. userState goes to the completion args.
        /// </summary>
        public void GenerateModelAsync(BatchHeader BatchHeader, string DataSource, string Model, string Parent, Property[] Properties, object userState) {
            if ((this.onBeginGenerateModelDelegate == null)) {
                this.onBeginGenerateModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGenerateModel);
            }
            if ((this.onEndGenerateModelDelegate == null)) {
                this.onEndGenerateModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGenerateModel);
            }
            if ((this.onGenerateModelCompletedDelegate == null)) {
                this.onGenerateModelCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGenerateModelCompleted);
            }
            base.InvokeAsync(this.onBeginGenerateModelDelegate, new object[] {
                        BatchHeader,
                        DataSource,
                        Model,
                        Parent,
                        Properties}, this.onEndGenerateModelDelegate, this.onGenerateModelCompletedDelegate, userState);
        }

        /// <summary>
        /// Interface-level call that regenerates an existing model. It needs only the model and a
        /// batch header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RegenerateModelResponse ReportingService2005Soap.RegenerateModel(RegenerateModelRequest request) {
            return base.Channel.RegenerateModel(request);
        }
        
        /// <summary>
        /// Blocking form. It returns the response's warnings through the out parameter and the
        /// header as the result, like GenerateModel but without a data source, parent or
        /// properties.
        /// </summary>
        public ServerInfoHeader RegenerateModel(BatchHeader BatchHeader, string Model, out Warning[] Warnings) {
            RegenerateModelRequest inValue = new RegenerateModelRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            RegenerateModelResponse retVal = ((ReportingService2005Soap)(this)).RegenerateModel(inValue);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginRegenerateModel(RegenerateModelRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginRegenerateModel(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half with two inputs. EndRegenerateModel later yields both header and warnings.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginRegenerateModel(BatchHeader BatchHeader, string Model, System.AsyncCallback callback, object asyncState) {
            RegenerateModelRequest inValue = new RegenerateModelRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            return ((ReportingService2005Soap)(this)).BeginRegenerateModel(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        RegenerateModelResponse ReportingService2005Soap.EndRegenerateModel(System.IAsyncResult result) {
            return base.Channel.EndRegenerateModel(result);
        }
        
        /// <summary>
        /// Splits the finished response into the warnings out parameter and the returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndRegenerateModel(System.IAsyncResult result, out Warning[] Warnings) {
            RegenerateModelResponse retVal = ((ReportingService2005Soap)(this)).EndRegenerateModel(result);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter reading index 0 as BatchHeader and index 1 as the model string.
        /// </summary>
        private System.IAsyncResult OnBeginRegenerateModel(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            return this.BeginRegenerateModel(BatchHeader, Model, callback, asyncState);
        }
        
        /// <summary>
        /// Returns warnings at index 0 and the header at index 1, so completion handlers reading
        /// e.Results see the same two-entry layout as for GenerateModel.
        /// </summary>
        private object[] OnEndRegenerateModel(System.IAsyncResult result) {
            Warning[] Warnings = base.GetDefaultValueForInitialization<Warning[]>();
            ServerInfoHeader retVal = this.EndRegenerateModel(result, out Warnings);
            return new object[] {
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Raises RegenerateModelCompleted only when a handler is attached.
        /// </summary>
        private void OnRegenerateModelCompleted(object state) {
            if ((this.RegenerateModelCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.RegenerateModelCompleted(this, new RegenerateModelCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void RegenerateModelAsync(BatchHeader BatchHeader, string Model) {
            this.RegenerateModelAsync(BatchHeader, Model, null);
        }
        
        /// <summary>
        /// Caches the three delegates and starts the call with a two-entry array. The userState
        /// from the overload above is null.
        /// </summary>
        public void RegenerateModelAsync(BatchHeader BatchHeader, string Model, object userState) {
            if ((this.onBeginRegenerateModelDelegate == null)) {
                this.onBeginRegenerateModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginRegenerateModel);
            }
            if ((this.onEndRegenerateModelDelegate == null)) {
                this.onEndRegenerateModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndRegenerateModel);
            }
            if ((this.onRegenerateModelCompletedDelegate == null)) {
                this.onRegenerateModelCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnRegenerateModelCompleted);
            }
            base.InvokeAsync(this.onBeginRegenerateModelDelegate, new object[] {
                        BatchHeader,
                        Model}, this.onEndRegenerateModelDelegate, this.onRegenerateModelCompletedDelegate, userState);
        }
    }
}
#pragma warning restore 1591
