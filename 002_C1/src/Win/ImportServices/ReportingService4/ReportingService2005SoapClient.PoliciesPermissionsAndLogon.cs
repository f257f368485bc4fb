/*
 * Exposes SOAP operations on policies, permissions, logon, logoff and model creation in three
 * calling styles over the WCF channel held by ClientBase. Each flat-parameter method packs its
 * arguments into a request message and casts this to the service interface to reach the explicit
 * implementation, which hands the message to base.Channel. It then copies response fields into out
 * parameters and returns the ServerInfoHeader. Begin/End pairs split the same work around an
 * IAsyncResult. Event-style Async methods cache three delegates and call InvokeAsync, which runs
 * an OnBegin adapter, then an OnEnd adapter, then an OnCompleted callback that raises the matching
 * event.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.ServiceModel;

    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        
        /// <summary>
        /// Explicit interface implementation, so it is reachable only through a
        /// ReportingService2005Soap reference. Every synchronous GetPolicies call from the flat
        /// overload ends here. The EditorBrowsable attribute hides it from normal editor member
        /// lists.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetPoliciesResponse ReportingService2005Soap.GetPolicies(C1.Win.ImportServices.ReportingService4.GetPoliciesRequest request) {
            // Channel is the typed proxy ClientBase exposes for ReportingService2005Soap. There is
            // no try/catch, so any exception from the channel call propagates unchanged to the
            // caller of the flat overload.
            return base.Channel.GetPolicies(request);
        }
        
        /// <summary>
        /// Flat form of GetPolicies. It takes the item string and returns the server header,
        /// handing back the policy array and the inheritance flag as out parameters, so callers
        /// never build or read the message classes themselves.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetPolicies(string Item, out C1.Win.ImportServices.ReportingService4.Policy[] Policies, out bool InheritParent) {
            // Only the Item field is set; every other field of the request keeps whatever the
            // request type's constructor gives it.
            C1.Win.ImportServices.ReportingService4.GetPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetPoliciesRequest();
            inValue.Item = Item;
            // The cast is needed because an explicitly implemented interface member cannot be
            // called through the class type. Without the cast, GetPolicies(inValue) would not bind
            // to the interface method at all.
            C1.Win.ImportServices.ReportingService4.GetPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetPolicies(inValue);
            // Both out values are taken directly from the response object with no copy or null
            // check, so Policies is the very array the response carries.
            Policies = retVal.Policies;
            InheritParent = retVal.InheritParent;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the GetPolicies exchange on the channel without blocking. The IAsyncResult it
        /// returns is the token that EndGetPolicies needs to collect the response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetPolicies(C1.Win.ImportServices.ReportingService4.GetPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetPolicies(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat APM pair. It builds the same request as the synchronous overload
        /// and forwards callback and asyncState untouched. The caller must pass the returned token
        /// to the flat EndGetPolicies to receive the policies and flag.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetPolicies(string Item, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetPoliciesRequest();
            inValue.Item = Item;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetPolicies(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Finishes the channel call identified by the token and returns the raw response message.
        /// The flat EndGetPolicies below unpacks that message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetPoliciesResponse ReportingService2005Soap.EndGetPolicies(System.IAsyncResult result) {
            return base.Channel.EndGetPolicies(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It ends the call and splits the response into the same two
        /// out values plus the returned header that the synchronous GetPolicies produces, so both
        /// styles give identical results for the same response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetPolicies(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Policy[] Policies, out bool InheritParent) {
            C1.Win.ImportServices.ReportingService4.GetPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetPolicies(result);
            Policies = retVal.Policies;
            InheritParent = retVal.InheritParent;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Serves as the BeginOperationDelegate for GetPoliciesAsync and unpacks the object[] built
        /// there. Slot 0 must hold the item string; if the array order in GetPoliciesAsync changes,
        /// this cast fails or misroutes the value.
        /// </summary>
        private System.IAsyncResult OnBeginGetPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            // A null slot casts to a null item without error. A non-string value would throw
            // InvalidCastException.
            string Item = ((string)(inValues[0]));
            return this.BeginGetPolicies(Item, callback, asyncState);
        }
        
        /// <summary>
        /// Serves as the EndOperationDelegate for GetPoliciesAsync. It ends the call and returns
        /// the outputs as an object[], which InvokeAsync passes on as the results seen in
        /// OnGetPoliciesCompleted.
        /// </summary>
        private object[] OnEndGetPolicies(System.IAsyncResult result) {
            // These initial values come from ClientBase's default for each type (null array, false
            // flag). EndGetPolicies overwrites both through its out parameters, so the defaults
            // never reach the result array.
            C1.Win.ImportServices.ReportingService4.Policy[] Policies = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Policy[]>();
            bool InheritParent = this.GetDefaultValueForInitialization<bool>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetPolicies(result, out Policies, out InheritParent);
            // The layout is fixed: Policies at index 0, InheritParent at index 1, the server
            // header at index 2. Any code that reads the results by index, such as the args built
            // in OnGetPoliciesCompleted, depends on this order.
            return new object[] {
                    Policies,
                    InheritParent,
                    retVal};
        }
        
        /// <summary>
        /// SendOrPostCallback that InvokeAsync posts once the operation has finished. Its state
        /// argument is the InvokeAsyncCompletedEventArgs holding the results array, any error, the
        /// cancellation flag and the user state.
        /// </summary>
        private void OnGetPoliciesCompleted(object state) {
            // With no subscriber, the results are simply dropped. The check also keeps the raise
            // below from throwing a NullReferenceException.
            if ((this.GetPoliciesCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                // Results, Error, Cancelled and UserState are passed through unchanged into the
                // typed event args, in that constructor order.
                this.GetPoliciesCompleted(this, new GetPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes a null userState. Concurrent calls made this way cannot
        /// be told apart through UserState in the completed event.
        /// </summary>
        public void GetPoliciesAsync(string Item) {
            this.GetPoliciesAsync(Item, null);
        }
        
        /// <summary>
        /// Event-based entry point. Each of the three delegates is created on first use and cached
        /// in a field, so later calls on the same client reuse them. InvokeAsync then drives the
        /// begin adapter, the end adapter and the completion callback in that order.
        /// </summary>
        public void GetPoliciesAsync(string Item, object userState) {
            if ((this.onBeginGetPoliciesDelegate == null)) {
                this.onBeginGetPoliciesDelegate = new BeginOperationDelegate(this.OnBeginGetPolicies);
            }
            if ((this.onEndGetPoliciesDelegate == null)) {
                this.onEndGetPoliciesDelegate = new EndOperationDelegate(this.OnEndGetPolicies);
            }
            if ((this.onGetPoliciesCompletedDelegate == null)) {
                this.onGetPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetPoliciesCompleted);
            }
            // The item string becomes the only element of the inValues array, which
            // OnBeginGetPolicies reads at index 0. userState comes back in the completed event's
            // args.
            this.InvokeAsync(this.onBeginGetPoliciesDelegate, new object[] {
                        Item}, this.onEndGetPoliciesDelegate, this.onGetPoliciesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level SetPolicies. It sends the full request message and returns the response,
        /// whose only field used in this file is the server header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetPoliciesResponse ReportingService2005Soap.SetPolicies(C1.Win.ImportServices.ReportingService4.SetPoliciesRequest request) {
            return base.Channel.SetPolicies(request);
        }
        
        /// <summary>
        /// Sends a batch header, an item string and a policy array in one request. The response
        /// carries nothing else back that this client reads, so only the server header is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetPolicies(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item, C1.Win.ImportServices.ReportingService4.Policy[] Policies) {
            C1.Win.ImportServices.ReportingService4.SetPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.Policies = Policies;
            // The same explicit-interface cast as in GetPolicies is used here, because the
            // message-typed SetPolicies is reachable only through the interface.
            C1.Win.ImportServices.ReportingService4.SetPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetPolicies(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the SetPolicies exchange on the channel. The returned token must be given to
        /// EndSetPolicies to complete it.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetPolicies(C1.Win.ImportServices.ReportingService4.SetPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetPolicies(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat SetPolicies pair. It fills the request exactly as the synchronous
        /// form does and forwards callback and asyncState unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetPolicies(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item, C1.Win.ImportServices.ReportingService4.Policy[] Policies, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.Policies = Policies;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetPolicies(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level SetPolicies call for the given token and returns the raw
        /// response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetPoliciesResponse ReportingService2005Soap.EndSetPolicies(System.IAsyncResult result) {
            return base.Channel.EndSetPolicies(result);
        }
        
        /// <summary>
        /// End half of the flat pair. There are no out parameters because the response yields only
        /// the server header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetPolicies(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetPolicies(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for SetPoliciesAsync. It reads BatchHeader, Item and Policies from slots
        /// 0, 1 and 2, the order SetPoliciesAsync packs them in. A null slot yields a null
        /// argument, and a value of the wrong type throws InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginSetPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Item = ((string)(inValues[1]));
            C1.Win.ImportServices.ReportingService4.Policy[] Policies = ((C1.Win.ImportServices.ReportingService4.Policy[])(inValues[2]));
            return this.BeginSetPolicies(BatchHeader, Item, Policies, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter for SetPoliciesAsync.
        /// </summary>
        private object[] OnEndSetPolicies(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetPolicies(result);
            // The result array holds only the server header, at index 0, since SetPolicies returns
            // no other data.
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Completion callback for SetPoliciesAsync. It converts the generic completion state into
        /// SetPoliciesCompletedEventArgs and raises SetPoliciesCompleted if anyone subscribed.
        /// </summary>
        private void OnSetPoliciesCompleted(object state) {
            if ((this.SetPoliciesCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.SetPoliciesCompleted(this, new SetPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload with a null userState, forwarding the three inputs unchanged.
        /// </summary>
        public void SetPoliciesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item, C1.Win.ImportServices.ReportingService4.Policy[] Policies) {
            this.SetPoliciesAsync(BatchHeader, Item, Policies, null);
        }
        
        /// <summary>
        /// Lazily creates and caches the begin, end and completion delegates for SetPolicies, then
        /// starts the operation through InvokeAsync.
        /// </summary>
        public void SetPoliciesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item, C1.Win.ImportServices.ReportingService4.Policy[] Policies, object userState) {
            if ((this.onBeginSetPoliciesDelegate == null)) {
                this.onBeginSetPoliciesDelegate = new BeginOperationDelegate(this.OnBeginSetPolicies);
            }
            if ((this.onEndSetPoliciesDelegate == null)) {
                this.onEndSetPoliciesDelegate = new EndOperationDelegate(this.OnEndSetPolicies);
            }
            if ((this.onSetPoliciesCompletedDelegate == null)) {
                this.onSetPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetPoliciesCompleted);
            }
            // The array order here (BatchHeader, Item, Policies) must match the indexes read in
            // OnBeginSetPolicies.
            this.InvokeAsync(this.onBeginSetPoliciesDelegate, new object[] {
                        BatchHeader,
                        Item,
                        Policies}, this.onEndSetPoliciesDelegate, this.onSetPoliciesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level InheritParentSecurity call using the request and response message types.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.InheritParentSecurityResponse ReportingService2005Soap.InheritParentSecurity(C1.Win.ImportServices.ReportingService4.InheritParentSecurityRequest request) {
            return base.Channel.InheritParentSecurity(request);
        }
        
        /// <summary>
        /// Sends a batch header and an item string. The response holds only the server header,
        /// which is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader InheritParentSecurity(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item) {
            C1.Win.ImportServices.ReportingService4.InheritParentSecurityRequest inValue = new C1.Win.ImportServices.ReportingService4.InheritParentSecurityRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            // The explicit-interface cast routes the call to the message-typed implementation
            // above.
            C1.Win.ImportServices.ReportingService4.InheritParentSecurityResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).InheritParentSecurity(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts InheritParentSecurity on the channel. Pair the returned token with
        /// EndInheritParentSecurity.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginInheritParentSecurity(C1.Win.ImportServices.ReportingService4.InheritParentSecurityRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginInheritParentSecurity(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat pair. It builds the same request as the synchronous method and
        /// forwards callback and asyncState.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginInheritParentSecurity(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.InheritParentSecurityRequest inValue = new C1.Win.ImportServices.ReportingService4.InheritParentSecurityRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginInheritParentSecurity(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level InheritParentSecurity call for the given token.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.InheritParentSecurityResponse ReportingService2005Soap.EndInheritParentSecurity(System.IAsyncResult result) {
            return base.Channel.EndInheritParentSecurity(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It returns only the header because the response carries no
        /// other outputs.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndInheritParentSecurity(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.InheritParentSecurityResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndInheritParentSecurity(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for InheritParentSecurityAsync. BatchHeader comes from slot 0 and Item
        /// from slot 1, matching the array built in InheritParentSecurityAsync.
        /// </summary>
        private System.IAsyncResult OnBeginInheritParentSecurity(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Item = ((string)(inValues[1]));
            return this.BeginInheritParentSecurity(BatchHeader, Item, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter that wraps the header as the single element of the results array.
        /// </summary>
        private object[] OnEndInheritParentSecurity(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndInheritParentSecurity(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises InheritParentSecurityCompleted with typed args built from the completion state,
        /// or does nothing if there is no subscriber.
        /// </summary>
        private void OnInheritParentSecurityCompleted(object state) {
            if ((this.InheritParentSecurityCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.InheritParentSecurityCompleted(this, new InheritParentSecurityCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload with a null userState.
        /// </summary>
        public void InheritParentSecurityAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item) {
            this.InheritParentSecurityAsync(BatchHeader, Item, null);
        }
        
        /// <summary>
        /// Caches the three delegates on first use and starts the operation through InvokeAsync
        /// with a two-element input array.
        /// </summary>
        public void InheritParentSecurityAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Item, object userState) {
            if ((this.onBeginInheritParentSecurityDelegate == null)) {
                this.onBeginInheritParentSecurityDelegate = new BeginOperationDelegate(this.OnBeginInheritParentSecurity);
            }
            if ((this.onEndInheritParentSecurityDelegate == null)) {
                this.onEndInheritParentSecurityDelegate = new EndOperationDelegate(this.OnEndInheritParentSecurity);
            }
            if ((this.onInheritParentSecurityCompletedDelegate == null)) {
                this.onInheritParentSecurityCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnInheritParentSecurityCompleted);
            }
            this.InvokeAsync(this.onBeginInheritParentSecurityDelegate, new object[] {
                        BatchHeader,
                        Item}, this.onEndInheritParentSecurityDelegate, this.onInheritParentSecurityCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level GetSystemPermissions call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetSystemPermissionsResponse ReportingService2005Soap.GetSystemPermissions(C1.Win.ImportServices.ReportingService4.GetSystemPermissionsRequest request) {
            return base.Channel.GetSystemPermissions(request);
        }
        
        /// <summary>
        /// Takes no inputs. It sends an empty request and returns the server header, with the
        /// permission strings handed back through the out parameter.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetSystemPermissions(out string[] Permissions) {
            // The request is built with no fields set, since this operation takes no input.
            C1.Win.ImportServices.ReportingService4.GetSystemPermissionsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetSystemPermissionsRequest();
            C1.Win.ImportServices.ReportingService4.GetSystemPermissionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetSystemPermissions(inValue);
            // The permission array from the response is returned as is, with no copy or null
            // check.
            Permissions = retVal.Permissions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts GetSystemPermissions on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetSystemPermissions(C1.Win.ImportServices.ReportingService4.GetSystemPermissionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetSystemPermissions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat pair. There are no operation inputs, so only callback and
        /// asyncState are passed along with an empty request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetSystemPermissions(System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetSystemPermissionsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetSystemPermissionsRequest();
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetSystemPermissions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level GetSystemPermissions call for the given token.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetSystemPermissionsResponse ReportingService2005Soap.EndGetSystemPermissions(System.IAsyncResult result) {
            return base.Channel.EndGetSystemPermissions(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It splits the response into the permission array and the
        /// returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetSystemPermissions(System.IAsyncResult result, out string[] Permissions) {
            C1.Win.ImportServices.ReportingService4.GetSystemPermissionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetSystemPermissions(result);
            Permissions = retVal.Permissions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter that ignores inValues entirely. This matters because
        /// GetSystemPermissionsAsync passes null as the input array, so reading any slot here would
        /// throw.
        /// </summary>
        private System.IAsyncResult OnBeginGetSystemPermissions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginGetSystemPermissions(callback, asyncState);
        }
        
        /// <summary>
        /// End adapter for GetSystemPermissionsAsync.
        /// </summary>
        private object[] OnEndGetSystemPermissions(System.IAsyncResult result) {
            // This default is overwritten by EndGetSystemPermissions through the out parameter, so
            // it never reaches the results.
            string[] Permissions = this.GetDefaultValueForInitialization<string[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetSystemPermissions(result, out Permissions);
            // Permissions sits at index 0 and the header at index 1, the order in which the
            // completed args receive the results.
            return new object[] {
                    Permissions,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetSystemPermissionsCompleted with typed args wrapping the results array and
        /// status, or does nothing if there is no subscriber.
        /// </summary>
        private void OnGetSystemPermissionsCompleted(object state) {
            if ((this.GetSystemPermissionsCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.GetSystemPermissionsCompleted(this, new GetSystemPermissionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload with a null userState.
        /// </summary>
        public void GetSystemPermissionsAsync() {
            this.GetSystemPermissionsAsync(null);
        }
        
        /// <summary>
        /// Caches the delegates on first use and starts the call through InvokeAsync.
        /// </summary>
        public void GetSystemPermissionsAsync(object userState) {
            if ((this.onBeginGetSystemPermissionsDelegate == null)) {
                this.onBeginGetSystemPermissionsDelegate = new BeginOperationDelegate(this.OnBeginGetSystemPermissions);
            }
            if ((this.onEndGetSystemPermissionsDelegate == null)) {
                this.onEndGetSystemPermissionsDelegate = new EndOperationDelegate(this.OnEndGetSystemPermissions);
            }
            if ((this.onGetSystemPermissionsCompletedDelegate == null)) {
                this.onGetSystemPermissionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetSystemPermissionsCompleted);
            }
            // A null input array is passed because the operation has no parameters.
            // OnBeginGetSystemPermissions never dereferences it.
            this.InvokeAsync(this.onBeginGetSystemPermissionsDelegate, null, this.onEndGetSystemPermissionsDelegate, this.onGetSystemPermissionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level GetPermissions call for a single item.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetPermissionsResponse ReportingService2005Soap.GetPermissions(C1.Win.ImportServices.ReportingService4.GetPermissionsRequest request) {
            return base.Channel.GetPermissions(request);
        }
        
        /// <summary>
        /// Sends the item string and returns the server header, with the permission strings for
        /// that item handed back as an out parameter.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetPermissions(string Item, out string[] Permissions) {
            C1.Win.ImportServices.ReportingService4.GetPermissionsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetPermissionsRequest();
            inValue.Item = Item;
            // The explicit-interface cast reaches the message-typed GetPermissions implementation.
            C1.Win.ImportServices.ReportingService4.GetPermissionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetPermissions(inValue);
            Permissions = retVal.Permissions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts GetPermissions on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetPermissions(C1.Win.ImportServices.ReportingService4.GetPermissionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetPermissions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat pair. It sets Item on a new request and forwards callback and
        /// asyncState.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetPermissions(string Item, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetPermissionsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetPermissionsRequest();
            inValue.Item = Item;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetPermissions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level GetPermissions call for the given token.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetPermissionsResponse ReportingService2005Soap.EndGetPermissions(System.IAsyncResult result) {
            return base.Channel.EndGetPermissions(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It produces the same permission array and header split as the
        /// synchronous form.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetPermissions(System.IAsyncResult result, out string[] Permissions) {
            C1.Win.ImportServices.ReportingService4.GetPermissionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetPermissions(result);
            Permissions = retVal.Permissions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for GetPermissionsAsync. The item string must be in slot 0.
        /// </summary>
        private System.IAsyncResult OnBeginGetPermissions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Item = ((string)(inValues[0]));
            return this.BeginGetPermissions(Item, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter for GetPermissionsAsync.
        /// </summary>
        private object[] OnEndGetPermissions(System.IAsyncResult result) {
            // The initial value is replaced through the out parameter of EndGetPermissions.
            string[] Permissions = this.GetDefaultValueForInitialization<string[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetPermissions(result, out Permissions);
            // Permissions sits at index 0 and the header at index 1, the same layout
            // OnEndGetSystemPermissions uses.
            return new object[] {
                    Permissions,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetPermissionsCompleted with typed args if there is a subscriber.
        /// </summary>
        private void OnGetPermissionsCompleted(object state) {
            if ((this.GetPermissionsCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.GetPermissionsCompleted(this, new GetPermissionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload with a null userState.
        /// </summary>
        public void GetPermissionsAsync(string Item) {
            this.GetPermissionsAsync(Item, null);
        }
        
        /// <summary>
        /// Caches the begin, end and completion delegates on first use, then hands the item to
        /// InvokeAsync in a one-element array.
        /// </summary>
        public void GetPermissionsAsync(string Item, object userState) {
            if ((this.onBeginGetPermissionsDelegate == null)) {
                this.onBeginGetPermissionsDelegate = new BeginOperationDelegate(this.OnBeginGetPermissions);
            }
            if ((this.onEndGetPermissionsDelegate == null)) {
                this.onEndGetPermissionsDelegate = new EndOperationDelegate(this.OnEndGetPermissions);
            }
            if ((this.onGetPermissionsCompletedDelegate == null)) {
                this.onGetPermissionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetPermissionsCompleted);
            }
            this.InvokeAsync(this.onBeginGetPermissionsDelegate, new object[] {
                        Item}, this.onEndGetPermissionsDelegate, this.onGetPermissionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level LogonUser call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.LogonUserResponse ReportingService2005Soap.LogonUser(C1.Win.ImportServices.ReportingService4.LogonUserRequest request) {
            return base.Channel.LogonUser(request);
        }
        
        /// <summary>
        /// Sends the user name, password and authority strings in one request and returns the
        /// server header from the response. The strings are copied into the request fields as
        /// given, including null.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader LogonUser(string userName, string password, string authority) {
            C1.Win.ImportServices.ReportingService4.LogonUserRequest inValue = new C1.Win.ImportServices.ReportingService4.LogonUserRequest();
            inValue.userName = userName;
            inValue.password = password;
            inValue.authority = authority;
            // The explicit-interface cast routes the call to the message-typed LogonUser
            // implementation.
            C1.Win.ImportServices.ReportingService4.LogonUserResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).LogonUser(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts LogonUser on the channel. Pair the returned token with EndLogonUser.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginLogonUser(C1.Win.ImportServices.ReportingService4.LogonUserRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginLogonUser(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat pair. It fills the three request fields as the synchronous form
        /// does.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginLogonUser(string userName, string password, string authority, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.LogonUserRequest inValue = new C1.Win.ImportServices.ReportingService4.LogonUserRequest();
            inValue.userName = userName;
            inValue.password = password;
            inValue.authority = authority;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginLogonUser(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level LogonUser call for the given token.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.LogonUserResponse ReportingService2005Soap.EndLogonUser(System.IAsyncResult result) {
            return base.Channel.EndLogonUser(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It returns only the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndLogonUser(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.LogonUserResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndLogonUser(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for LogonUserAsync. It reads userName, password and authority from slots
        /// 0, 1 and 2. Swapping the packing order in LogonUserAsync would send the values in the
        /// wrong fields without any error, since all three are strings.
        /// </summary>
        private System.IAsyncResult OnBeginLogonUser(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string userName = ((string)(inValues[0]));
            string password = ((string)(inValues[1]));
            string authority = ((string)(inValues[2]));
            return this.BeginLogonUser(userName, password, authority, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter that returns the header as the single result element.
        /// </summary>
        private object[] OnEndLogonUser(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndLogonUser(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises LogonUserCompleted with typed args if there is a subscriber.
        /// </summary>
        private void OnLogonUserCompleted(object state) {
            if ((this.LogonUserCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.LogonUserCompleted(this, new LogonUserCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload with a null userState.
        /// </summary>
        public void LogonUserAsync(string userName, string password, string authority) {
            this.LogonUserAsync(userName, password, authority, null);
        }
        
        /// <summary>
        /// Caches the three delegates on first use and starts the logon through InvokeAsync.
        /// </summary>
        public void LogonUserAsync(string userName, string password, string authority, object userState) {
            if ((this.onBeginLogonUserDelegate == null)) {
                this.onBeginLogonUserDelegate = new BeginOperationDelegate(this.OnBeginLogonUser);
            }
            if ((this.onEndLogonUserDelegate == null)) {
                this.onEndLogonUserDelegate = new EndOperationDelegate(this.OnEndLogonUser);
            }
            if ((this.onLogonUserCompletedDelegate == null)) {
                this.onLogonUserCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnLogonUserCompleted);
            }
            // The packing order must stay userName, password, authority to match
            // OnBeginLogonUser's indexes.
            this.InvokeAsync(this.onBeginLogonUserDelegate, new object[] {
                        userName,
                        password,
                        authority}, this.onEndLogonUserDelegate, this.onLogonUserCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level Logoff call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.LogoffResponse ReportingService2005Soap.Logoff(C1.Win.ImportServices.ReportingService4.LogoffRequest request) {
            return base.Channel.Logoff(request);
        }
        
        /// <summary>
        /// Sends an empty request and returns the server header. No inputs or outputs besides the
        /// header are involved.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader Logoff() {
            C1.Win.ImportServices.ReportingService4.LogoffRequest inValue = new C1.Win.ImportServices.ReportingService4.LogoffRequest();
            C1.Win.ImportServices.ReportingService4.LogoffResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).Logoff(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts Logoff on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginLogoff(C1.Win.ImportServices.ReportingService4.LogoffRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginLogoff(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat pair. It sends an empty request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginLogoff(System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.LogoffRequest inValue = new C1.Win.ImportServices.ReportingService4.LogoffRequest();
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginLogoff(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level Logoff call for the given token.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.LogoffResponse ReportingService2005Soap.EndLogoff(System.IAsyncResult result) {
            return base.Channel.EndLogoff(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It returns the header from the response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndLogoff(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.LogoffResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndLogoff(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter that ignores inValues, since LogoffAsync passes null for it.
        /// </summary>
        private System.IAsyncResult OnBeginLogoff(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginLogoff(callback, asyncState);
        }
        
        /// <summary>
        /// End adapter that returns the header as the single result element.
        /// </summary>
        private object[] OnEndLogoff(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndLogoff(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises LogoffCompleted with typed args if there is a subscriber.
        /// </summary>
        private void OnLogoffCompleted(object state) {
            if ((this.LogoffCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.LogoffCompleted(this, new LogoffCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload with a null userState.
        /// </summary>
        public void LogoffAsync() {
            this.LogoffAsync(null);
        }
        
        /// <summary>
        /// Caches the delegates on first use and starts Logoff through InvokeAsync.
        /// </summary>
        public void LogoffAsync(object userState) {
            if ((this.onBeginLogoffDelegate == null)) {
                this.onBeginLogoffDelegate = new BeginOperationDelegate(this.OnBeginLogoff);
            }
            if ((this.onEndLogoffDelegate == null)) {
                this.onEndLogoffDelegate = new EndOperationDelegate(this.OnEndLogoff);
            }
            if ((this.onLogoffCompletedDelegate == null)) {
                this.onLogoffCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnLogoffCompleted);
            }
            // As with GetSystemPermissionsAsync, the input array is null because the begin adapter
            // reads nothing from it.
            this.InvokeAsync(this.onBeginLogoffDelegate, null, this.onEndLogoffDelegate, this.onLogoffCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Channel-level CreateModel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateModelResponse ReportingService2005Soap.CreateModel(C1.Win.ImportServices.ReportingService4.CreateModelRequest request) {
            return base.Channel.CreateModel(request);
        }
        
        /// <summary>
        /// Sends a batch header, model name, parent string, definition bytes and property array in
        /// one request. It returns the server header, with any warnings handed back as an out
        /// parameter.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader CreateModel(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Model, string Parent, byte[] Definition, C1.Win.ImportServices.ReportingService4.Property[] Properties, out C1.Win.ImportServices.ReportingService4.Warning[] Warnings) {
            C1.Win.ImportServices.ReportingService4.CreateModelRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateModelRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.Parent = Parent;
            // The Definition byte array is stored by reference in the request, not copied.
            inValue.Definition = Definition;
            inValue.Properties = Properties;
            C1.Win.ImportServices.ReportingService4.CreateModelResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).CreateModel(inValue);
            // The warnings array is taken directly from the response, with no copy or null check.
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts CreateModel on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateModel(C1.Win.ImportServices.ReportingService4.CreateModelRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateModel(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the flat pair. It fills all five request fields as the synchronous form
        /// does.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateModel(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Model, string Parent, byte[] Definition, C1.Win.ImportServices.ReportingService4.Property[] Properties, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.CreateModelRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateModelRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.Parent = Parent;
            inValue.Definition = Definition;
            inValue.Properties = Properties;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginCreateModel(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel-level CreateModel call for the given token.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateModelResponse ReportingService2005Soap.EndCreateModel(System.IAsyncResult result) {
            return base.Channel.EndCreateModel(result);
        }
        
        /// <summary>
        /// End half of the flat pair. It splits the response into the warnings array and the
        /// returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndCreateModel(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Warning[] Warnings) {
            C1.Win.ImportServices.ReportingService4.CreateModelResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndCreateModel(result);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for event-style CreateModel. Its inputs are read from slots 0 to 4 in the
        /// order BatchHeader, Model, Parent, Definition, Properties, so whatever packs the array
        /// must use that order. A wrongly typed slot throws InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginCreateModel(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            string Parent = ((string)(inValues[2]));
            byte[] Definition = ((byte[])(inValues[3]));
            C1.Win.ImportServices.ReportingService4.Property[] Properties = ((C1.Win.ImportServices.ReportingService4.Property[])(inValues[4]));
            return this.BeginCreateModel(BatchHeader, Model, Parent, Definition, Properties, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter for event-style CreateModel.
        /// </summary>
        private object[] OnEndCreateModel(System.IAsyncResult result) {
            // The initial value is overwritten through EndCreateModel's out parameter.
            C1.Win.ImportServices.ReportingService4.Warning[] Warnings = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Warning[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndCreateModel(result, out Warnings);
            // Warnings sits at index 0 and the header at index 1, the layout the completed args
            // receive.
            return new object[] {
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Raises CreateModelCompleted with typed args built from the completion state, or drops
        /// the results if there is no subscriber.
        /// </summary>
        private void OnCreateModelCompleted(object state) {
            if ((this.CreateModelCompleted != null)) {
                InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
                this.CreateModelCompleted(this, new CreateModelCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload that forwards all five inputs with a null userState.
        /// </summary>
        public void CreateModelAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Model, string Parent, byte[] Definition, C1.Win.ImportServices.ReportingService4.Property[] Properties) {
            this.CreateModelAsync(BatchHeader, Model, Parent, Definition, Properties, null);
        }
    }
}
