/*
 * Wraps SOAP operations of a reporting server in three calling styles: blocking calls, Begin/End
 * pairs built on IAsyncResult, and event-based calls that finish by raising a Completed event.
 * Each public method packs its plain arguments into a request message and passes it to an explicit
 * interface member, which forwards it to the channel held by ClientBase. It then unpacks the
 * response into a returned ServerInfoHeader plus an out array where the operation has one. The
 * event-based path runs through ClientBase.InvokeAsync: an OnBegin helper starts the call, an
 * OnEnd helper flattens the response into an object array, and an On...Completed helper raises the
 * event. The delegates for these helpers are created on first use and kept in fields for later
 * calls.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    
    
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>, C1.Win.ImportServices.ReportingService4.ReportingService2005Soap {
        /// <summary>
        /// Blocking call. It builds a request carrying only the extension name and waits for the
        /// reply. The reply is split in two: the parameter array goes out through
        /// ExtensionParameters and the server header is returned. Nothing here checks the name, so
        /// null or empty values are sent to the server as given.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetExtensionSettings(string Extension, out C1.Win.ImportServices.ReportingService4.ExtensionParameter[] ExtensionParameters) {
            C1.Win.ImportServices.ReportingService4.GetExtensionSettingsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetExtensionSettingsRequest();
            inValue.Extension = Extension;
            // Casting this to the interface selects the explicit member that forwards to
            // base.Channel. Without the cast, GetExtensionSettings(inValue) would not resolve,
            // because the class only exposes the string-based overload by name.
            C1.Win.ImportServices.ReportingService4.GetExtensionSettingsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetExtensionSettings(inValue);
            ExtensionParameters = retVal.ExtensionParameters;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit interface member for the message-level form. It adds no logic and hands the
        /// request straight to the channel, so serialization and fault handling come entirely from
        /// ClientBase and the configured binding.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetExtensionSettings(C1.Win.ImportServices.ReportingService4.GetExtensionSettingsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetExtensionSettings(request, callback, asyncState);
        }
        
        /// <summary>
        /// Starts the operation without blocking and returns the IAsyncResult, which must later be
        /// passed to EndGetExtensionSettings on this same client. The callback and asyncState go
        /// through to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetExtensionSettings(string Extension, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetExtensionSettingsRequest inValue = new C1.Win.ImportServices.ReportingService4.GetExtensionSettingsRequest();
            inValue.Extension = Extension;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetExtensionSettings(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member that returns the raw response message. A fault or communication
        /// failure from the call is reported when End is called rather than in Begin.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetExtensionSettingsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetExtensionSettings(System.IAsyncResult result) {
            return base.Channel.EndGetExtensionSettings(result);
        }
        
        /// <summary>
        /// Public End counterpart of the string-based Begin. It completes the call and splits the
        /// response exactly as the blocking method does, so callers get the same outputs whichever
        /// style they use.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetExtensionSettings(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.ExtensionParameter[] ExtensionParameters) {
            C1.Win.ImportServices.ReportingService4.GetExtensionSettingsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetExtensionSettings(result);
            ExtensionParameters = retVal.ExtensionParameters;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin helper handed to InvokeAsync. It receives the object array built in
        /// GetExtensionSettingsAsync, so index 0 has to hold the extension string; the cast back to
        /// string relies on that slot.
        /// </summary>
        private System.IAsyncResult OnBeginGetExtensionSettings(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Extension = ((string)(inValues[0]));
            return this.BeginGetExtensionSettings(Extension, callback, asyncState);
        }
        
        /// <summary>
        /// End helper for InvokeAsync. The array it returns becomes e.Results in the completion
        /// step: the parameter array is at index 0 and the server header at index 1, and anything
        /// reading Results depends on that order.
        /// </summary>
        private object[] OnEndGetExtensionSettings(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ExtensionParameter[] ExtensionParameters;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetExtensionSettings(result, out ExtensionParameters);
            return new object[] {
                    ExtensionParameters,
                    retVal};
        }
        
        /// <summary>
        /// Runs as the SendOrPostCallback that InvokeAsync posts once the call has ended; state is
        /// the InvokeAsyncCompletedEventArgs built by ClientBase. With no handler attached it does
        /// nothing and the results are dropped.
        /// </summary>
        private void OnGetExtensionSettingsCompleted(object state) {
            if ((this.GetExtensionSettingsCompleted != null)) {
                // Copies Results, Error, Cancelled and UserState into the operation-specific event
                // args. On failure, the exception reaches handlers through Error instead of being
                // thrown.
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetExtensionSettingsCompleted(this, new C1.Win.ImportServices.ReportingService4.GetExtensionSettingsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes null as userState, so handlers cannot tell overlapping
        /// calls apart by their UserState.
        /// </summary>
        public void GetExtensionSettingsAsync(string Extension) {
            this.GetExtensionSettingsAsync(Extension, null);
        }
        
        /// <summary>
        /// Event-based entry point. It returns at once, and the outcome arrives later through
        /// GetExtensionSettingsCompleted. The three helper delegates are created only while their
        /// fields are null, so repeated calls reuse them instead of recreating them.
        /// </summary>
        public void GetExtensionSettingsAsync(string Extension, object userState) {
            if ((this.onBeginGetExtensionSettingsDelegate == null)) {
                this.onBeginGetExtensionSettingsDelegate = new BeginOperationDelegate(this.OnBeginGetExtensionSettings);
            }
            if ((this.onEndGetExtensionSettingsDelegate == null)) {
                this.onEndGetExtensionSettingsDelegate = new EndOperationDelegate(this.OnEndGetExtensionSettings);
            }
            if ((this.onGetExtensionSettingsCompletedDelegate == null)) {
                this.onGetExtensionSettingsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetExtensionSettingsCompleted);
            }
            // The argument array puts the single extension name in the slot
            // OnBeginGetExtensionSettings reads. userState travels untouched to the completion
            // event, where it appears as UserState.
            base.InvokeAsync(this.onBeginGetExtensionSettingsDelegate, new object[] {
                        Extension}, this.onEndGetExtensionSettingsDelegate, this.onGetExtensionSettingsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit message-level member for validation; it forwards the request to the channel
        /// without changes.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ValidateExtensionSettings(C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsRequest request) {
            return base.Channel.ValidateExtensionSettings(request);
        }
        
        /// <summary>
        /// Sends an extension name with proposed parameter values and blocks until the server
        /// answers. Problems the server finds with those values come back in the ParameterErrors
        /// out array, and the return value is the server header. Neither argument is checked here,
        /// so a null array reaches the request as null.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ValidateExtensionSettings(string Extension, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] ParameterValues, out C1.Win.ImportServices.ReportingService4.ExtensionParameter[] ParameterErrors) {
            C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsRequest inValue = new C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsRequest();
            inValue.Extension = Extension;
            inValue.ParameterValues = ParameterValues;
            // Uses the same interface cast as the other blocking calls, because the message-based
            // member is only reachable through the interface.
            C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ValidateExtensionSettings(inValue);
            ParameterErrors = retVal.ParameterErrors;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member; it passes the request, callback and state directly to the
        /// channel's asynchronous start.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginValidateExtensionSettings(C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginValidateExtensionSettings(request, callback, asyncState);
        }
        
        /// <summary>
        /// Packs both arguments into a single request message and starts the call. The returned
        /// IAsyncResult pairs with EndValidateExtensionSettings on this client.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginValidateExtensionSettings(string Extension, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] ParameterValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsRequest inValue = new C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsRequest();
            inValue.Extension = Extension;
            inValue.ParameterValues = ParameterValues;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginValidateExtensionSettings(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member returning the raw validation response. Errors from the call are
        /// reported here.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndValidateExtensionSettings(System.IAsyncResult result) {
            return base.Channel.EndValidateExtensionSettings(result);
        }
        
        /// <summary>
        /// Completes the validation call, hands out the server's error list through ParameterErrors
        /// and returns the server header, mirroring the blocking form.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndValidateExtensionSettings(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.ExtensionParameter[] ParameterErrors) {
            C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndValidateExtensionSettings(result);
            ParameterErrors = retVal.ParameterErrors;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads two slots in the order ValidateExtensionSettingsAsync fills them: index 0 is the
        /// extension name and index 1 is the parameter array. With non-null values, any mismatch in
        /// that order fails one of these casts at run time.
        /// </summary>
        private System.IAsyncResult OnBeginValidateExtensionSettings(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Extension = ((string)(inValues[0]));
            C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] ParameterValues = ((C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[])(inValues[1]));
            return this.BeginValidateExtensionSettings(Extension, ParameterValues, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the Results array for validation: parameter errors at index 0 and the server
        /// header at index 1.
        /// </summary>
        private object[] OnEndValidateExtensionSettings(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ExtensionParameter[] ParameterErrors;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndValidateExtensionSettings(result, out ParameterErrors);
            return new object[] {
                    ParameterErrors,
                    retVal};
        }
        
        /// <summary>
        /// Completion step for validation. InvokeAsync posts it through the synchronization context
        /// that was current when ValidateExtensionSettingsAsync was called, so on a UI thread the
        /// handlers run on that thread.
        /// </summary>
        private void OnValidateExtensionSettingsCompleted(object state) {
            if ((this.ValidateExtensionSettingsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ValidateExtensionSettingsCompleted(this, new C1.Win.ImportServices.ReportingService4.ValidateExtensionSettingsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ValidateExtensionSettingsAsync(string Extension, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] ParameterValues) {
            this.ValidateExtensionSettingsAsync(Extension, ParameterValues, null);
        }
        
        /// <summary>
        /// Event-based validation. It lazily creates its own three delegates, exactly as the other
        /// Async methods do, and then packs the extension name followed by the parameter values.
        /// </summary>
        public void ValidateExtensionSettingsAsync(string Extension, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] ParameterValues, object userState) {
            if ((this.onBeginValidateExtensionSettingsDelegate == null)) {
                this.onBeginValidateExtensionSettingsDelegate = new BeginOperationDelegate(this.OnBeginValidateExtensionSettings);
            }
            if ((this.onEndValidateExtensionSettingsDelegate == null)) {
                this.onEndValidateExtensionSettingsDelegate = new EndOperationDelegate(this.OnEndValidateExtensionSettings);
            }
            if ((this.onValidateExtensionSettingsCompletedDelegate == null)) {
                this.onValidateExtensionSettingsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnValidateExtensionSettingsCompleted);
            }
            // This two-element array is the only link to OnBeginValidateExtensionSettings, so its
            // order has to stay extension first and parameter values second.
            base.InvokeAsync(this.onBeginValidateExtensionSettingsDelegate, new object[] {
                        Extension,
                        ParameterValues}, this.onEndValidateExtensionSettingsDelegate, this.onValidateExtensionSettingsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit message-level member for listing subscriptions; it forwards straight to the
        /// channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListSubscriptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListSubscriptions(C1.Win.ImportServices.ReportingService4.ListSubscriptionsRequest request) {
            return base.Channel.ListSubscriptions(request);
        }
        
        /// <summary>
        /// Blocking call that asks for subscriptions filtered by a report value and an owner value.
        /// Both filters are copied onto the request unchanged, including null, and the matching
        /// items come back through SubscriptionItems.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListSubscriptions(string Report, string Owner, out C1.Win.ImportServices.ReportingService4.Subscription[] SubscriptionItems) {
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.ListSubscriptionsRequest();
            inValue.Report = Report;
            inValue.Owner = Owner;
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListSubscriptions(inValue);
            SubscriptionItems = retVal.SubscriptionItems;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member for subscription listing; it only forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListSubscriptions(C1.Win.ImportServices.ReportingService4.ListSubscriptionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListSubscriptions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Non-blocking start of the subscription listing. It builds the same request as the
        /// blocking form, and its result is collected with EndListSubscriptions.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListSubscriptions(string Report, string Owner, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsRequest inValue = new C1.Win.ImportServices.ReportingService4.ListSubscriptionsRequest();
            inValue.Report = Report;
            inValue.Owner = Owner;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListSubscriptions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member that returns the raw subscription response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListSubscriptionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListSubscriptions(System.IAsyncResult result) {
            return base.Channel.EndListSubscriptions(result);
        }
        
        /// <summary>
        /// Finishes the listing and splits the response into SubscriptionItems and the returned
        /// server header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListSubscriptions(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Subscription[] SubscriptionItems) {
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListSubscriptions(result);
            SubscriptionItems = retVal.SubscriptionItems;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads Report from index 0 and Owner from index 1. Both are strings, so a swapped order
        /// would not fail either cast; it would silently send each value in the other's field.
        /// </summary>
        private System.IAsyncResult OnBeginListSubscriptions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Report = ((string)(inValues[0]));
            string Owner = ((string)(inValues[1]));
            return this.BeginListSubscriptions(Report, Owner, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the Results array with the subscription items at index 0 and the header at index
        /// 1.
        /// </summary>
        private object[] OnEndListSubscriptions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Subscription[] SubscriptionItems;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListSubscriptions(result, out SubscriptionItems);
            return new object[] {
                    SubscriptionItems,
                    retVal};
        }
        
        /// <summary>
        /// Raises ListSubscriptionsCompleted with the copied outcome, and only when at least one
        /// handler is attached.
        /// </summary>
        private void OnListSubscriptionsCompleted(object state) {
            if ((this.ListSubscriptionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListSubscriptionsCompleted(this, new C1.Win.ImportServices.ReportingService4.ListSubscriptionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListSubscriptionsAsync(string Report, string Owner) {
            this.ListSubscriptionsAsync(Report, Owner, null);
        }
        
        /// <summary>
        /// Event-based subscription listing. It creates the helper delegates on first use and then
        /// queues the call through InvokeAsync.
        /// </summary>
        public void ListSubscriptionsAsync(string Report, string Owner, object userState) {
            if ((this.onBeginListSubscriptionsDelegate == null)) {
                this.onBeginListSubscriptionsDelegate = new BeginOperationDelegate(this.OnBeginListSubscriptions);
            }
            if ((this.onEndListSubscriptionsDelegate == null)) {
                this.onEndListSubscriptionsDelegate = new EndOperationDelegate(this.OnEndListSubscriptions);
            }
            if ((this.onListSubscriptionsCompletedDelegate == null)) {
                this.onListSubscriptionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListSubscriptionsCompleted);
            }
            // Report goes first and Owner second, which is the order OnBeginListSubscriptions
            // reads them back in.
            base.InvokeAsync(this.onBeginListSubscriptionsDelegate, new object[] {
                        Report,
                        Owner}, this.onEndListSubscriptionsDelegate, this.onListSubscriptionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit member for listing subscriptions by data source; it forwards the request
        /// unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListSubscriptionsUsingDataSource(C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceRequest request) {
            return base.Channel.ListSubscriptionsUsingDataSource(request);
        }
        
        /// <summary>
        /// Returns the same output shape as ListSubscriptions, a Subscription array plus the
        /// header, but filters on a single data source value instead of report and owner.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListSubscriptionsUsingDataSource(string DataSource, out C1.Win.ImportServices.ReportingService4.Subscription[] SubscriptionItems) {
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceRequest inValue = new C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceRequest();
            inValue.DataSource = DataSource;
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListSubscriptionsUsingDataSource(inValue);
            SubscriptionItems = retVal.SubscriptionItems;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member for the data-source listing; it only forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListSubscriptionsUsingDataSource(C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListSubscriptionsUsingDataSource(request, callback, asyncState);
        }
        
        /// <summary>
        /// Starts the data-source listing without blocking. The IAsyncResult it returns completes
        /// through EndListSubscriptionsUsingDataSource.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListSubscriptionsUsingDataSource(string DataSource, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceRequest inValue = new C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceRequest();
            inValue.DataSource = DataSource;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListSubscriptionsUsingDataSource(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member that returns the raw data-source listing response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListSubscriptionsUsingDataSource(System.IAsyncResult result) {
            return base.Channel.EndListSubscriptionsUsingDataSource(result);
        }
        
        /// <summary>
        /// Completes the data-source listing and splits the response into SubscriptionItems and the
        /// returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListSubscriptionsUsingDataSource(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Subscription[] SubscriptionItems) {
            C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListSubscriptionsUsingDataSource(result);
            SubscriptionItems = retVal.SubscriptionItems;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads the single data source string from index 0, as packed by
        /// ListSubscriptionsUsingDataSourceAsync.
        /// </summary>
        private System.IAsyncResult OnBeginListSubscriptionsUsingDataSource(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string DataSource = ((string)(inValues[0]));
            return this.BeginListSubscriptionsUsingDataSource(DataSource, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the Results array with subscriptions at index 0 and the header at index 1,
        /// matching the layout used for ListSubscriptions.
        /// </summary>
        private object[] OnEndListSubscriptionsUsingDataSource(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Subscription[] SubscriptionItems;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListSubscriptionsUsingDataSource(result, out SubscriptionItems);
            return new object[] {
                    SubscriptionItems,
                    retVal};
        }
        
        /// <summary>
        /// Completion step that raises ListSubscriptionsUsingDataSourceCompleted when a handler is
        /// attached.
        /// </summary>
        private void OnListSubscriptionsUsingDataSourceCompleted(object state) {
            if ((this.ListSubscriptionsUsingDataSourceCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListSubscriptionsUsingDataSourceCompleted(this, new C1.Win.ImportServices.ReportingService4.ListSubscriptionsUsingDataSourceCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListSubscriptionsUsingDataSourceAsync(string DataSource) {
            this.ListSubscriptionsUsingDataSourceAsync(DataSource, null);
        }
        
        /// <summary>
        /// Event-based data-source listing; it lazily creates its delegates and passes a
        /// one-element argument array.
        /// </summary>
        public void ListSubscriptionsUsingDataSourceAsync(string DataSource, object userState) {
            if ((this.onBeginListSubscriptionsUsingDataSourceDelegate == null)) {
                this.onBeginListSubscriptionsUsingDataSourceDelegate = new BeginOperationDelegate(this.OnBeginListSubscriptionsUsingDataSource);
            }
            if ((this.onEndListSubscriptionsUsingDataSourceDelegate == null)) {
                this.onEndListSubscriptionsUsingDataSourceDelegate = new EndOperationDelegate(this.OnEndListSubscriptionsUsingDataSource);
            }
            if ((this.onListSubscriptionsUsingDataSourceCompletedDelegate == null)) {
                this.onListSubscriptionsUsingDataSourceCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListSubscriptionsUsingDataSourceCompleted);
            }
            base.InvokeAsync(this.onBeginListSubscriptionsUsingDataSourceDelegate, new object[] {
                        DataSource}, this.onEndListSubscriptionsUsingDataSourceDelegate, this.onListSubscriptionsUsingDataSourceCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit member for listing server extensions; it forwards the request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListExtensionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListExtensions(C1.Win.ImportServices.ReportingService4.ListExtensionsRequest request) {
            return base.Channel.ListExtensions(request);
        }
        
        /// <summary>
        /// Takes an ExtensionTypeEnum value, carries it on the request, and returns the server's
        /// matching extensions through the Extensions out array.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListExtensions(C1.Win.ImportServices.ReportingService4.ExtensionTypeEnum ExtensionType, out C1.Win.ImportServices.ReportingService4.Extension[] Extensions) {
            C1.Win.ImportServices.ReportingService4.ListExtensionsRequest inValue = new C1.Win.ImportServices.ReportingService4.ListExtensionsRequest();
            inValue.ExtensionType = ExtensionType;
            C1.Win.ImportServices.ReportingService4.ListExtensionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListExtensions(inValue);
            Extensions = retVal.Extensions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member for the extension listing; it only forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListExtensions(C1.Win.ImportServices.ReportingService4.ListExtensionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListExtensions(request, callback, asyncState);
        }
        
        /// <summary>
        /// Non-blocking start of the extension listing. It builds the request from the enum value
        /// and returns the IAsyncResult for EndListExtensions.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListExtensions(C1.Win.ImportServices.ReportingService4.ExtensionTypeEnum ExtensionType, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListExtensionsRequest inValue = new C1.Win.ImportServices.ReportingService4.ListExtensionsRequest();
            inValue.ExtensionType = ExtensionType;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListExtensions(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member returning the raw extension listing response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListExtensionsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListExtensions(System.IAsyncResult result) {
            return base.Channel.EndListExtensions(result);
        }
        
        /// <summary>
        /// Completes the extension listing and splits the response into Extensions and the returned
        /// header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListExtensions(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Extension[] Extensions) {
            C1.Win.ImportServices.ReportingService4.ListExtensionsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListExtensions(result);
            Extensions = retVal.Extensions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// The enum value was boxed when ListExtensionsAsync put it into the object array, and this
        /// cast unboxes it. A null in this slot would throw when unboxed, because the target is a
        /// value type.
        /// </summary>
        private System.IAsyncResult OnBeginListExtensions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ExtensionTypeEnum ExtensionType = ((C1.Win.ImportServices.ReportingService4.ExtensionTypeEnum)(inValues[0]));
            return this.BeginListExtensions(ExtensionType, callback, asyncState);
        }
        
        /// <summary>
        /// Builds the Results array with the extensions at index 0 and the header at index 1.
        /// </summary>
        private object[] OnEndListExtensions(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Extension[] Extensions;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListExtensions(result, out Extensions);
            return new object[] {
                    Extensions,
                    retVal};
        }
        
        /// <summary>
        /// Completion step that raises ListExtensionsCompleted with the copied outcome when a
        /// handler is attached.
        /// </summary>
        private void OnListExtensionsCompleted(object state) {
            if ((this.ListExtensionsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListExtensionsCompleted(this, new C1.Win.ImportServices.ReportingService4.ListExtensionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListExtensionsAsync(C1.Win.ImportServices.ReportingService4.ExtensionTypeEnum ExtensionType) {
            this.ListExtensionsAsync(ExtensionType, null);
        }
        
        /// <summary>
        /// Event-based extension listing. The enum argument is boxed into the object array passed
        /// to InvokeAsync.
        /// </summary>
        public void ListExtensionsAsync(C1.Win.ImportServices.ReportingService4.ExtensionTypeEnum ExtensionType, object userState) {
            if ((this.onBeginListExtensionsDelegate == null)) {
                this.onBeginListExtensionsDelegate = new BeginOperationDelegate(this.OnBeginListExtensions);
            }
            if ((this.onEndListExtensionsDelegate == null)) {
                this.onEndListExtensionsDelegate = new EndOperationDelegate(this.OnEndListExtensions);
            }
            if ((this.onListExtensionsCompletedDelegate == null)) {
                this.onListExtensionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListExtensionsCompleted);
            }
            base.InvokeAsync(this.onBeginListExtensionsDelegate, new object[] {
                        ExtensionType}, this.onEndListExtensionsDelegate, this.onListExtensionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit member for listing events; it forwards the request unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListEventsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListEvents(C1.Win.ImportServices.ReportingService4.ListEventsRequest request) {
            return base.Channel.ListEvents(request);
        }
        
        /// <summary>
        /// Takes no input: the request message is created empty, and the server's events come back
        /// through the Events out array.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListEvents(out C1.Win.ImportServices.ReportingService4.Event[] Events) {
            C1.Win.ImportServices.ReportingService4.ListEventsRequest inValue = new C1.Win.ImportServices.ReportingService4.ListEventsRequest();
            C1.Win.ImportServices.ReportingService4.ListEventsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListEvents(inValue);
            Events = retVal.Events;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member for the event listing; it only forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListEvents(C1.Win.ImportServices.ReportingService4.ListEventsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListEvents(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form with no operation arguments, only the callback and state. It sends an empty
        /// request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListEvents(System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListEventsRequest inValue = new C1.Win.ImportServices.ReportingService4.ListEventsRequest();
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListEvents(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member returning the raw event listing response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListEventsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListEvents(System.IAsyncResult result) {
            return base.Channel.EndListEvents(result);
        }
        
        /// <summary>
        /// Completes the event listing and splits the response into Events and the returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListEvents(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Event[] Events) {
            C1.Win.ImportServices.ReportingService4.ListEventsResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListEvents(result);
            Events = retVal.Events;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Ignores inValues entirely, which is why ListEventsAsync can pass null as the argument
        /// array.
        /// </summary>
        private System.IAsyncResult OnBeginListEvents(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginListEvents(callback, asyncState);
        }
        
        /// <summary>
        /// Builds the Results array with the events at index 0 and the header at index 1.
        /// </summary>
        private object[] OnEndListEvents(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Event[] Events;
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListEvents(result, out Events);
            return new object[] {
                    Events,
                    retVal};
        }
        
        /// <summary>
        /// Completion step that raises ListEventsCompleted when a handler is attached.
        /// </summary>
        private void OnListEventsCompleted(object state) {
            if ((this.ListEventsCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListEventsCompleted(this, new C1.Win.ImportServices.ReportingService4.ListEventsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListEventsAsync() {
            this.ListEventsAsync(null);
        }
        
        /// <summary>
        /// Event-based event listing. It uses the same lazy delegate setup as the other Async
        /// methods, but passes no arguments.
        /// </summary>
        public void ListEventsAsync(object userState) {
            if ((this.onBeginListEventsDelegate == null)) {
                this.onBeginListEventsDelegate = new BeginOperationDelegate(this.OnBeginListEvents);
            }
            if ((this.onEndListEventsDelegate == null)) {
                this.onEndListEventsDelegate = new EndOperationDelegate(this.OnEndListEvents);
            }
            if ((this.onListEventsCompletedDelegate == null)) {
                this.onListEventsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListEventsCompleted);
            }
            // The null argument array works here because OnBeginListEvents never reads it.
            base.InvokeAsync(this.onBeginListEventsDelegate, null, this.onEndListEventsDelegate, this.onListEventsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit member for firing an event; it forwards the request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.FireEventResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.FireEvent(C1.Win.ImportServices.ReportingService4.FireEventRequest request) {
            return base.Channel.FireEvent(request);
        }
        
        /// <summary>
        /// Sends a batch header, an event type and event data. The response carries nothing beyond
        /// the server header, so this operation has no out parameter.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader FireEvent(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string EventType, string EventData) {
            C1.Win.ImportServices.ReportingService4.FireEventRequest inValue = new C1.Win.ImportServices.ReportingService4.FireEventRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.EventType = EventType;
            inValue.EventData = EventData;
            C1.Win.ImportServices.ReportingService4.FireEventResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).FireEvent(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member for firing an event; it only forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginFireEvent(C1.Win.ImportServices.ReportingService4.FireEventRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginFireEvent(request, callback, asyncState);
        }
        
        /// <summary>
        /// Non-blocking start of FireEvent. It copies all three inputs onto one request, and the
        /// call is completed with EndFireEvent.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginFireEvent(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string EventType, string EventData, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.FireEventRequest inValue = new C1.Win.ImportServices.ReportingService4.FireEventRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.EventType = EventType;
            inValue.EventData = EventData;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginFireEvent(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member returning the raw FireEvent response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.FireEventResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndFireEvent(System.IAsyncResult result) {
            return base.Channel.EndFireEvent(result);
        }
        
        /// <summary>
        /// Completes FireEvent and returns only the server header, since the response has no other
        /// payload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndFireEvent(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.FireEventResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndFireEvent(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads three slots: the batch header at 0, the event type at 1 and the event data at 2.
        /// The last two are both strings, so swapping them in FireEventAsync would pass the casts
        /// and send the values reversed.
        /// </summary>
        private System.IAsyncResult OnBeginFireEvent(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string EventType = ((string)(inValues[1]));
            string EventData = ((string)(inValues[2]));
            return this.BeginFireEvent(BatchHeader, EventType, EventData, callback, asyncState);
        }
        
        /// <summary>
        /// Builds a one-element Results array with the header at index 0, unlike the other
        /// operations here, where the header sits at index 1 after an out array.
        /// </summary>
        private object[] OnEndFireEvent(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndFireEvent(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Completion step that raises FireEventCompleted with the copied outcome when a handler is
        /// attached.
        /// </summary>
        private void OnFireEventCompleted(object state) {
            if ((this.FireEventCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.FireEventCompleted(this, new C1.Win.ImportServices.ReportingService4.FireEventCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void FireEventAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string EventType, string EventData) {
            this.FireEventAsync(BatchHeader, EventType, EventData, null);
        }
        
        /// <summary>
        /// Event-based FireEvent. It lazily creates its delegates and packs the three arguments in
        /// the order OnBeginFireEvent reads them.
        /// </summary>
        public void FireEventAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string EventType, string EventData, object userState) {
            if ((this.onBeginFireEventDelegate == null)) {
                this.onBeginFireEventDelegate = new BeginOperationDelegate(this.OnBeginFireEvent);
            }
            if ((this.onEndFireEventDelegate == null)) {
                this.onEndFireEventDelegate = new EndOperationDelegate(this.OnEndFireEvent);
            }
            if ((this.onFireEventCompletedDelegate == null)) {
                this.onFireEventCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnFireEventCompleted);
            }
            base.InvokeAsync(this.onBeginFireEventDelegate, new object[] {
                        BatchHeader,
                        EventType,
                        EventData}, this.onEndFireEventDelegate, this.onFireEventCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit member for listing tasks; it forwards the request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListTasksResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListTasks(C1.Win.ImportServices.ReportingService4.ListTasksRequest request) {
            return base.Channel.ListTasks(request);
        }
        
        /// <summary>
        /// Takes a SecurityScopeEnum value to choose which tasks the server lists. The tasks come
        /// back through the Tasks out array and the header is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListTasks(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope, out C1.Win.ImportServices.ReportingService4.Task[] Tasks) {
            C1.Win.ImportServices.ReportingService4.ListTasksRequest inValue = new C1.Win.ImportServices.ReportingService4.ListTasksRequest();
            inValue.SecurityScope = SecurityScope;
            C1.Win.ImportServices.ReportingService4.ListTasksResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListTasks(inValue);
            Tasks = retVal.Tasks;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Explicit Begin member for the task listing; it only forwards to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListTasks(C1.Win.ImportServices.ReportingService4.ListTasksRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListTasks(request, callback, asyncState);
        }
        
        /// <summary>
        /// Starts the task listing from the enum value. The returned IAsyncResult completes through
        /// EndListTasks, whose message-level form is reached through the interface.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListTasks(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListTasksRequest inValue = new C1.Win.ImportServices.ReportingService4.ListTasksRequest();
            inValue.SecurityScope = SecurityScope;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListTasks(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Explicit End member that returns the raw ListTasksResponse. A caller on this path reads
        /// Tasks and ServerInfoHeader from the response object itself.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListTasksResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListTasks(System.IAsyncResult result) {
            return base.Channel.EndListTasks(result);
        }
    }
}
