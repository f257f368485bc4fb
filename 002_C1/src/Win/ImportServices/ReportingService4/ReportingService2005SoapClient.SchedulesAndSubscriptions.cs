/*
 * Adds the schedule and subscription operations to a WCF SOAP client: listing scheduled reports
 * and schedules, pausing and resuming a schedule, creating plain and data-driven subscriptions,
 * and setting subscription properties. Each operation has three layers that build on one another.
 * An explicit interface method sends the request message over base.Channel. A public wrapper packs
 * loose arguments into the request object and unpacks the response into out parameters and a
 * returned ServerInfoHeader. An event-based Async form hands ClientBase.InvokeAsync three cached
 * delegates: OnBegin reads an object[] of arguments by position and starts the call, OnEnd
 * finishes it and packs the results into an object[], and OnCompleted raises the matching
 * Completed event. For each operation, the order of the argument array built in its Async method
 * must match the indexes read back in its OnBegin method.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    using System;
    
    
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {

        /// <summary>
        /// End delegate for ListScheduledReportsAsync, run by InvokeAsync once the channel call
        /// finishes. It turns the out array and the returned header into the object[] that
        /// InvokeAsync passes on as Results: index 0 holds the scheduled reports and index 1 the
        /// ServerInfoHeader.
        /// </summary>
        private object[] OnEndListScheduledReports(System.IAsyncResult result) {
            // GetDefaultValueForInitialization gives default(CatalogItem[]), which is null. This
            // only makes the variable definitely assigned; the out parameter of the End call
            // replaces it.
            CatalogItem[] ScheduledReportsValue = this.GetDefaultValueForInitialization<CatalogItem[]>();
            // If the service call faulted, this End call throws. InvokeAsync catches the exception
            // and reports it through Error on the completed event, so Results is not produced in
            // that case.
            ServerInfoHeader retVal = this.EndListScheduledReports(result, out ScheduledReportsValue);
            return new object[] {
                    ScheduledReportsValue,
                    retVal};
        }
        
        /// <summary>
        /// InvokeAsync posts this callback through the synchronization context it captured when the
        /// call started, so handlers run there rather than on the channel's I/O thread. The state
        /// argument is the InvokeAsyncCompletedEventArgs that ClientBase built.
        /// </summary>
        private void OnListScheduledReportsCompleted(object state) {
            // With no subscriber the outcome is dropped, but the service call has still been made.
            if ((this.ListScheduledReportsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                // Results is passed through unchanged, so the typed args class receives exactly
                // the index order set in OnEndListScheduledReports.
                this.ListScheduledReportsCompleted(this, new ListScheduledReportsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload with a null user state. Concurrent calls started this way cannot be
        /// told apart by UserState in the completed handler.
        /// </summary>
        public void ListScheduledReportsAsync(string ScheduleID) {
            this.ListScheduledReportsAsync(ScheduleID, null);
        }
        
        /// <summary>
        /// Each of the three delegates is created the first time any call needs it. It is then kept
        /// in a field of this client instance, so later calls reuse the same delegate objects.
        /// </summary>
        public void ListScheduledReportsAsync(string ScheduleID, object userState) {
            if ((this.onBeginListScheduledReportsDelegate == null)) {
                this.onBeginListScheduledReportsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListScheduledReports);
            }
            if ((this.onEndListScheduledReportsDelegate == null)) {
                this.onEndListScheduledReportsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListScheduledReports);
            }
            if ((this.onListScheduledReportsCompletedDelegate == null)) {
                this.onListScheduledReportsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListScheduledReportsCompleted);
            }
            // ScheduleID is element 0 of the argument array. InvokeAsync hands this array to the
            // begin delegate, which must read the value at that same position.
            base.InvokeAsync(this.onBeginListScheduledReportsDelegate, new object[] {
                        ScheduleID}, this.onEndListScheduledReportsDelegate, this.onListScheduledReportsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit implementation of the service contract: it forwards the request message
        /// unchanged to the channel and returns the raw response message. The Advanced attribute
        /// keeps editors from offering it by default in favour of the unwrapped overload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListSchedulesResponse ReportingService2005Soap.ListSchedules(ListSchedulesRequest request) {
            return base.Channel.ListSchedules(request);
        }
        
        /// <summary>
        /// Synchronous call with no inputs. An empty request object is still sent because the
        /// contract takes a message. The schedules come back through the out parameter and the
        /// header as the return value.
        /// </summary>
        public ServerInfoHeader ListSchedules(out Schedule[] Schedules) {
            ListSchedulesRequest inValue = new ListSchedulesRequest();
            // The cast is required: the request-taking ListSchedules is an explicit interface
            // member and can only be reached through the interface type.
            ListSchedulesResponse retVal = ((ReportingService2005Soap)(this)).ListSchedules(inValue);
            // Unpacks the two response members that this wrapper uses: the array goes to the out
            // parameter and the header is returned.
            Schedules = retVal.Schedules;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the channel's asynchronous call. The callback and asyncState go straight through,
        /// so the caller's callback fires when the channel completes.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginListSchedules(ListSchedulesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListSchedules(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin method for callers that manage IAsyncResult themselves. Pass the IAsyncResult it
        /// returns to EndListSchedules to collect the result.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListSchedules(System.AsyncCallback callback, object asyncState) {
            ListSchedulesRequest inValue = new ListSchedulesRequest();
            return ((ReportingService2005Soap)(this)).BeginListSchedules(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the channel call started by BeginListSchedules and returns the raw response
        /// message. A service fault surfaces here as an exception.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListSchedulesResponse ReportingService2005Soap.EndListSchedules(System.IAsyncResult result) {
            return base.Channel.EndListSchedules(result);
        }
        
        /// <summary>
        /// Unwraps the response the same way as the synchronous ListSchedules: the array goes to
        /// the out parameter and the header is returned.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndListSchedules(System.IAsyncResult result, out Schedule[] Schedules) {
            ListSchedulesResponse retVal = ((ReportingService2005Soap)(this)).EndListSchedules(result);
            Schedules = retVal.Schedules;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin delegate for InvokeAsync. ListSchedulesAsync passes null as the argument array, so
        /// inValues is not read here.
        /// </summary>
        private System.IAsyncResult OnBeginListSchedules(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginListSchedules(callback, asyncState);
        }
        
        /// <summary>
        /// End delegate. In Results, index 0 is the Schedule[] and index 1 is the ServerInfoHeader,
        /// the same layout as for ListScheduledReports.
        /// </summary>
        private object[] OnEndListSchedules(System.IAsyncResult result) {
            // Starts as default(Schedule[]), which is null, only to satisfy definite assignment
            // before the out call.
            Schedule[] SchedulesValue = this.GetDefaultValueForInitialization<Schedule[]>();
            ServerInfoHeader retVal = this.EndListSchedules(result, out SchedulesValue);
            return new object[] {
                    SchedulesValue,
                    retVal};
        }
        
        /// <summary>
        /// Raises ListSchedulesCompleted on the context InvokeAsync captured. If the call failed,
        /// e.Error carries the exception rather than Results carrying data.
        /// </summary>
        private void OnListSchedulesCompleted(object state) {
            if ((this.ListSchedulesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListSchedulesCompleted(this, new ListSchedulesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Starts the asynchronous listing with no user state.
        /// </summary>
        public void ListSchedulesAsync() {
            this.ListSchedulesAsync(null);
        }
        
        /// <summary>
        /// Delegates are created once per client instance and reused on every later
        /// ListSchedulesAsync call.
        /// </summary>
        public void ListSchedulesAsync(object userState) {
            if ((this.onBeginListSchedulesDelegate == null)) {
                this.onBeginListSchedulesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListSchedules);
            }
            if ((this.onEndListSchedulesDelegate == null)) {
                this.onEndListSchedulesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListSchedules);
            }
            if ((this.onListSchedulesCompletedDelegate == null)) {
                this.onListSchedulesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListSchedulesCompleted);
            }
            // null stands in for the argument array because the operation takes no inputs;
            // OnBeginListSchedules does not read it.
            base.InvokeAsync(this.onBeginListSchedulesDelegate, null, this.onEndListSchedulesDelegate, this.onListSchedulesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit contract member that sends the pause request message as-is over the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PauseScheduleResponse ReportingService2005Soap.PauseSchedule(PauseScheduleRequest request) {
            return base.Channel.PauseSchedule(request);
        }
        
        /// <summary>
        /// Builds the request from the batch header and schedule ID and returns only the
        /// ServerInfoHeader from the response.
        /// </summary>
        public ServerInfoHeader PauseSchedule(BatchHeader BatchHeader, string ScheduleID) {
            PauseScheduleRequest inValue = new PauseScheduleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.ScheduleID = ScheduleID;
            // Goes through the interface cast, because the request-taking PauseSchedule is an
            // explicit interface member.
            PauseScheduleResponse retVal = ((ReportingService2005Soap)(this)).PauseSchedule(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Passes the prepared request message to the channel's asynchronous begin call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginPauseSchedule(PauseScheduleRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginPauseSchedule(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form of PauseSchedule. It fills the request the same way as the synchronous
        /// wrapper, then starts the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginPauseSchedule(BatchHeader BatchHeader, string ScheduleID, System.AsyncCallback callback, object asyncState) {
            PauseScheduleRequest inValue = new PauseScheduleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.ScheduleID = ScheduleID;
            return ((ReportingService2005Soap)(this)).BeginPauseSchedule(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Finishes the channel call and returns the response message. Service faults are thrown
        /// here.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        PauseScheduleResponse ReportingService2005Soap.EndPauseSchedule(System.IAsyncResult result) {
            return base.Channel.EndPauseSchedule(result);
        }
        
        /// <summary>
        /// Returns only the header, since the pause response is read for nothing else.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndPauseSchedule(System.IAsyncResult result) {
            PauseScheduleResponse retVal = ((ReportingService2005Soap)(this)).EndPauseSchedule(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads the arguments by position, matching the array built in PauseScheduleAsync. For
        /// example, PauseScheduleAsync(header, "s1") gives inValues {header, "s1"}, so BatchHeader
        /// is header and ScheduleID is "s1". If the two were swapped, casting "s1" to BatchHeader
        /// would throw InvalidCastException.
        /// </summary>
        private System.IAsyncResult OnBeginPauseSchedule(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string ScheduleID = ((string)(inValues[1]));
            return this.BeginPauseSchedule(BatchHeader, ScheduleID, callback, asyncState);
        }
        
        /// <summary>
        /// The only result is the header, so Results has a single element, at index 0.
        /// </summary>
        private object[] OnEndPauseSchedule(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndPauseSchedule(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises PauseScheduleCompleted when a handler is attached; otherwise the outcome is
        /// discarded.
        /// </summary>
        private void OnPauseScheduleCompleted(object state) {
            if ((this.PauseScheduleCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.PauseScheduleCompleted(this, new PauseScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void PauseScheduleAsync(BatchHeader BatchHeader, string ScheduleID) {
            this.PauseScheduleAsync(BatchHeader, ScheduleID, null);
        }
        
        /// <summary>
        /// The three delegates for this operation are created lazily and cached on the instance.
        /// </summary>
        public void PauseScheduleAsync(BatchHeader BatchHeader, string ScheduleID, object userState) {
            if ((this.onBeginPauseScheduleDelegate == null)) {
                this.onBeginPauseScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginPauseSchedule);
            }
            if ((this.onEndPauseScheduleDelegate == null)) {
                this.onEndPauseScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndPauseSchedule);
            }
            if ((this.onPauseScheduleCompletedDelegate == null)) {
                this.onPauseScheduleCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnPauseScheduleCompleted);
            }
            // The order in this array, BatchHeader then ScheduleID, defines the indexes that
            // OnBeginPauseSchedule reads.
            base.InvokeAsync(this.onBeginPauseScheduleDelegate, new object[] {
                        BatchHeader,
                        ScheduleID}, this.onEndPauseScheduleDelegate, this.onPauseScheduleCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit contract member that forwards the resume request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ResumeScheduleResponse ReportingService2005Soap.ResumeSchedule(ResumeScheduleRequest request) {
            return base.Channel.ResumeSchedule(request);
        }
        
        /// <summary>
        /// Same shape as PauseSchedule but builds a ResumeScheduleRequest. Only the
        /// ServerInfoHeader of the response is returned.
        /// </summary>
        public ServerInfoHeader ResumeSchedule(BatchHeader BatchHeader, string ScheduleID) {
            ResumeScheduleRequest inValue = new ResumeScheduleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.ScheduleID = ScheduleID;
            // The interface cast is needed to reach the explicit, request-taking member.
            ResumeScheduleResponse retVal = ((ReportingService2005Soap)(this)).ResumeSchedule(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the channel's asynchronous resume call with the prepared request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginResumeSchedule(ResumeScheduleRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginResumeSchedule(request, callback, asyncState);
        }
        
        /// <summary>
        /// Packs the batch header and schedule ID into the request, then starts the channel call.
        /// Complete it with EndResumeSchedule.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginResumeSchedule(BatchHeader BatchHeader, string ScheduleID, System.AsyncCallback callback, object asyncState) {
            ResumeScheduleRequest inValue = new ResumeScheduleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.ScheduleID = ScheduleID;
            return ((ReportingService2005Soap)(this)).BeginResumeSchedule(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the asynchronous resume. Any fault from the service is thrown here.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ResumeScheduleResponse ReportingService2005Soap.EndResumeSchedule(System.IAsyncResult result) {
            return base.Channel.EndResumeSchedule(result);
        }
        
        /// <summary>
        /// Extracts the header from the resume response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndResumeSchedule(System.IAsyncResult result) {
            ResumeScheduleResponse retVal = ((ReportingService2005Soap)(this)).EndResumeSchedule(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 0 must be the BatchHeader and index 1 the schedule ID string, as packed by
        /// ResumeScheduleAsync.
        /// </summary>
        private System.IAsyncResult OnBeginResumeSchedule(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string ScheduleID = ((string)(inValues[1]));
            return this.BeginResumeSchedule(BatchHeader, ScheduleID, callback, asyncState);
        }
        
        /// <summary>
        /// Results holds just the header, at index 0.
        /// </summary>
        private object[] OnEndResumeSchedule(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndResumeSchedule(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises ResumeScheduleCompleted with the results, error, cancel flag and user state
        /// carried over from ClientBase.
        /// </summary>
        private void OnResumeScheduleCompleted(object state) {
            if ((this.ResumeScheduleCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ResumeScheduleCompleted(this, new ResumeScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards with a null user state.
        /// </summary>
        public void ResumeScheduleAsync(BatchHeader BatchHeader, string ScheduleID) {
            this.ResumeScheduleAsync(BatchHeader, ScheduleID, null);
        }
        
        /// <summary>
        /// Caches the begin, end and completed delegates on first use, the same as the other Async
        /// methods.
        /// </summary>
        public void ResumeScheduleAsync(BatchHeader BatchHeader, string ScheduleID, object userState) {
            if ((this.onBeginResumeScheduleDelegate == null)) {
                this.onBeginResumeScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginResumeSchedule);
            }
            if ((this.onEndResumeScheduleDelegate == null)) {
                this.onEndResumeScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndResumeSchedule);
            }
            if ((this.onResumeScheduleCompletedDelegate == null)) {
                this.onResumeScheduleCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnResumeScheduleCompleted);
            }
            // The argument order here must match OnBeginResumeSchedule: header first, schedule ID
            // second.
            base.InvokeAsync(this.onBeginResumeScheduleDelegate, new object[] {
                        BatchHeader,
                        ScheduleID}, this.onEndResumeScheduleDelegate, this.onResumeScheduleCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit contract member that sends the subscription creation request over the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateSubscriptionResponse ReportingService2005Soap.CreateSubscription(CreateSubscriptionRequest request) {
            return base.Channel.CreateSubscription(request);
        }
        
        /// <summary>
        /// Copies all seven inputs into one request. The ID the server assigns comes back through
        /// the out SubscriptionID, and the header is returned.
        /// </summary>
        public ServerInfoHeader CreateSubscription(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters, out string SubscriptionID) {
            CreateSubscriptionRequest inValue = new CreateSubscriptionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.ExtensionSettings = ExtensionSettings;
            inValue.Description = Description;
            inValue.EventType = EventType;
            inValue.MatchData = MatchData;
            inValue.Parameters = Parameters;
            // The cast reaches the explicit, request-taking CreateSubscription.
            CreateSubscriptionResponse retVal = ((ReportingService2005Soap)(this)).CreateSubscription(inValue);
            // The returned ID is what later calls such as SetSubscriptionProperties take to
            // identify this subscription.
            SubscriptionID = retVal.SubscriptionID;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the channel's asynchronous create call with the filled request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateSubscription(CreateSubscriptionRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateSubscription(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form of CreateSubscription. The request fields are filled the same way as in the
        /// synchronous wrapper.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateSubscription(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters, System.AsyncCallback callback, object asyncState) {
            CreateSubscriptionRequest inValue = new CreateSubscriptionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.ExtensionSettings = ExtensionSettings;
            inValue.Description = Description;
            inValue.EventType = EventType;
            inValue.MatchData = MatchData;
            inValue.Parameters = Parameters;
            return ((ReportingService2005Soap)(this)).BeginCreateSubscription(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Ends the channel call and returns the response message, throwing if the service faulted.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateSubscriptionResponse ReportingService2005Soap.EndCreateSubscription(System.IAsyncResult result) {
            return base.Channel.EndCreateSubscription(result);
        }
        
        /// <summary>
        /// Unwraps the new SubscriptionID into the out parameter and returns the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateSubscription(System.IAsyncResult result, out string SubscriptionID) {
            CreateSubscriptionResponse retVal = ((ReportingService2005Soap)(this)).EndCreateSubscription(result);
            SubscriptionID = retVal.SubscriptionID;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Seven positions, matching CreateSubscriptionAsync: 0 BatchHeader, 1 Report, 2
        /// ExtensionSettings, 3 Description, 4 EventType, 5 MatchData, 6 Parameters. Three adjacent
        /// strings (Description, EventType, MatchData) share one type, so swapping two of them
        /// would not fail a cast; it would silently send the wrong values.
        /// </summary>
        private System.IAsyncResult OnBeginCreateSubscription(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            ExtensionSettings ExtensionSettings = ((ExtensionSettings)(inValues[2]));
            string Description = ((string)(inValues[3]));
            string EventType = ((string)(inValues[4]));
            string MatchData = ((string)(inValues[5]));
            ParameterValue[] Parameters = ((ParameterValue[])(inValues[6]));
            return this.BeginCreateSubscription(BatchHeader, Report, ExtensionSettings, Description, EventType, MatchData, Parameters, callback, asyncState);
        }
        
        /// <summary>
        /// Results[0] is the SubscriptionID string and Results[1] is the ServerInfoHeader.
        /// </summary>
        private object[] OnEndCreateSubscription(System.IAsyncResult result) {
            // Starts as default(string), which is null, only for definite assignment before the
            // out call.
            string SubscriptionIDValue = this.GetDefaultValueForInitialization<string>();
            ServerInfoHeader retVal = this.EndCreateSubscription(result, out SubscriptionIDValue);
            return new object[] {
                    SubscriptionIDValue,
                    retVal};
        }
        
        /// <summary>
        /// Raises CreateSubscriptionCompleted. The new ID is inside Results, not among the event's
        /// other arguments.
        /// </summary>
        private void OnCreateSubscriptionCompleted(object state) {
            if ((this.CreateSubscriptionCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateSubscriptionCompleted(this, new CreateSubscriptionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards all seven arguments with a null user state.
        /// </summary>
        public void CreateSubscriptionAsync(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters) {
            this.CreateSubscriptionAsync(BatchHeader, Report, ExtensionSettings, Description, EventType, MatchData, Parameters, null);
        }
        
        /// <summary>
        /// Lazily creates and caches the delegates for this operation, then starts the call.
        /// </summary>
        public void CreateSubscriptionAsync(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters, object userState) {
            if ((this.onBeginCreateSubscriptionDelegate == null)) {
                this.onBeginCreateSubscriptionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateSubscription);
            }
            if ((this.onEndCreateSubscriptionDelegate == null)) {
                this.onEndCreateSubscriptionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateSubscription);
            }
            if ((this.onCreateSubscriptionCompletedDelegate == null)) {
                this.onCreateSubscriptionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateSubscriptionCompleted);
            }
            // This array order is the contract that OnBeginCreateSubscription relies on when it
            // reads each index.
            base.InvokeAsync(this.onBeginCreateSubscriptionDelegate, new object[] {
                        BatchHeader,
                        Report,
                        ExtensionSettings,
                        Description,
                        EventType,
                        MatchData,
                        Parameters}, this.onEndCreateSubscriptionDelegate, this.onCreateSubscriptionCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit contract member that forwards the data-driven subscription request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateDataDrivenSubscriptionResponse ReportingService2005Soap.CreateDataDrivenSubscription(CreateDataDrivenSubscriptionRequest request) {
            return base.Channel.CreateDataDrivenSubscription(request);
        }
        
        /// <summary>
        /// Like CreateSubscription, but adds a DataRetrievalPlan and takes Parameters as
        /// ParameterValueOrFieldReference[] instead of ParameterValue[]. The new ID is returned
        /// through the out parameter.
        /// </summary>
        public ServerInfoHeader CreateDataDrivenSubscription(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, ParameterValueOrFieldReference[] Parameters, out string SubscriptionID) {
            CreateDataDrivenSubscriptionRequest inValue = new CreateDataDrivenSubscriptionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.ExtensionSettings = ExtensionSettings;
            inValue.DataRetrievalPlan = DataRetrievalPlan;
            inValue.Description = Description;
            inValue.EventType = EventType;
            inValue.MatchData = MatchData;
            inValue.Parameters = Parameters;
            // The interface cast reaches the explicit, request-taking member.
            CreateDataDrivenSubscriptionResponse retVal = ((ReportingService2005Soap)(this)).CreateDataDrivenSubscription(inValue);
            SubscriptionID = retVal.SubscriptionID;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the channel's asynchronous call with the prepared data-driven request.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginCreateDataDrivenSubscription(CreateDataDrivenSubscriptionRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateDataDrivenSubscription(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form that fills all eight request fields, then starts the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateDataDrivenSubscription(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, ParameterValueOrFieldReference[] Parameters, System.AsyncCallback callback, object asyncState) {
            CreateDataDrivenSubscriptionRequest inValue = new CreateDataDrivenSubscriptionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.ExtensionSettings = ExtensionSettings;
            inValue.DataRetrievalPlan = DataRetrievalPlan;
            inValue.Description = Description;
            inValue.EventType = EventType;
            inValue.MatchData = MatchData;
            inValue.Parameters = Parameters;
            return ((ReportingService2005Soap)(this)).BeginCreateDataDrivenSubscription(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Ends the asynchronous call and returns the raw response, throwing on a service fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        CreateDataDrivenSubscriptionResponse ReportingService2005Soap.EndCreateDataDrivenSubscription(System.IAsyncResult result) {
            return base.Channel.EndCreateDataDrivenSubscription(result);
        }
        
        /// <summary>
        /// Unwraps the SubscriptionID and returns the header, like EndCreateSubscription.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndCreateDataDrivenSubscription(System.IAsyncResult result, out string SubscriptionID) {
            CreateDataDrivenSubscriptionResponse retVal = ((ReportingService2005Soap)(this)).EndCreateDataDrivenSubscription(result);
            SubscriptionID = retVal.SubscriptionID;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Eight positions. DataRetrievalPlan sits at index 3, which moves Description, EventType,
        /// MatchData and Parameters one place later than in OnBeginCreateSubscription. For example,
        /// Parameters is at index 7 here but at 6 there, so index code copied between the two
        /// methods would misread the arguments.
        /// </summary>
        private System.IAsyncResult OnBeginCreateDataDrivenSubscription(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            ExtensionSettings ExtensionSettings = ((ExtensionSettings)(inValues[2]));
            DataRetrievalPlan DataRetrievalPlan = ((DataRetrievalPlan)(inValues[3]));
            string Description = ((string)(inValues[4]));
            string EventType = ((string)(inValues[5]));
            string MatchData = ((string)(inValues[6]));
            ParameterValueOrFieldReference[] Parameters = ((ParameterValueOrFieldReference[])(inValues[7]));
            return this.BeginCreateDataDrivenSubscription(BatchHeader, Report, ExtensionSettings, DataRetrievalPlan, Description, EventType, MatchData, Parameters, callback, asyncState);
        }
        
        /// <summary>
        /// Same result layout as CreateSubscription: the ID at index 0 and the header at index 1.
        /// </summary>
        private object[] OnEndCreateDataDrivenSubscription(System.IAsyncResult result) {
            string SubscriptionIDValue = this.GetDefaultValueForInitialization<string>();
            ServerInfoHeader retVal = this.EndCreateDataDrivenSubscription(result, out SubscriptionIDValue);
            return new object[] {
                    SubscriptionIDValue,
                    retVal};
        }
        
        /// <summary>
        /// Raises CreateDataDrivenSubscriptionCompleted when a handler is attached.
        /// </summary>
        private void OnCreateDataDrivenSubscriptionCompleted(object state) {
            if ((this.CreateDataDrivenSubscriptionCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateDataDrivenSubscriptionCompleted(this, new CreateDataDrivenSubscriptionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards all eight arguments with a null user state.
        /// </summary>
        public void CreateDataDrivenSubscriptionAsync(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, ParameterValueOrFieldReference[] Parameters) {
            this.CreateDataDrivenSubscriptionAsync(BatchHeader, Report, ExtensionSettings, DataRetrievalPlan, Description, EventType, MatchData, Parameters, null);
        }
        
        /// <summary>
        /// Caches the three delegates on first use, then hands them to InvokeAsync.
        /// </summary>
        public void CreateDataDrivenSubscriptionAsync(BatchHeader BatchHeader, string Report, ExtensionSettings ExtensionSettings, DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, ParameterValueOrFieldReference[] Parameters, object userState) {
            if ((this.onBeginCreateDataDrivenSubscriptionDelegate == null)) {
                this.onBeginCreateDataDrivenSubscriptionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateDataDrivenSubscription);
            }
            if ((this.onEndCreateDataDrivenSubscriptionDelegate == null)) {
                this.onEndCreateDataDrivenSubscriptionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateDataDrivenSubscription);
            }
            if ((this.onCreateDataDrivenSubscriptionCompletedDelegate == null)) {
                this.onCreateDataDrivenSubscriptionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateDataDrivenSubscriptionCompleted);
            }
            // The order must stay in step with the indexes that
            // OnBeginCreateDataDrivenSubscription reads.
            base.InvokeAsync(this.onBeginCreateDataDrivenSubscriptionDelegate, new object[] {
                        BatchHeader,
                        Report,
                        ExtensionSettings,
                        DataRetrievalPlan,
                        Description,
                        EventType,
                        MatchData,
                        Parameters}, this.onEndCreateDataDrivenSubscriptionDelegate, this.onCreateDataDrivenSubscriptionCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit contract member that forwards the property update request to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetSubscriptionPropertiesResponse ReportingService2005Soap.SetSubscriptionProperties(SetSubscriptionPropertiesRequest request) {
            return base.Channel.SetSubscriptionProperties(request);
        }
        
        /// <summary>
        /// Updates an existing subscription identified by SubscriptionID. That value is in the
        /// second position, where CreateSubscription takes Report. Only the header of the response
        /// is returned.
        /// </summary>
        public ServerInfoHeader SetSubscriptionProperties(BatchHeader BatchHeader, string SubscriptionID, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters) {
            SetSubscriptionPropertiesRequest inValue = new SetSubscriptionPropertiesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.SubscriptionID = SubscriptionID;
            inValue.ExtensionSettings = ExtensionSettings;
            inValue.Description = Description;
            inValue.EventType = EventType;
            inValue.MatchData = MatchData;
            inValue.Parameters = Parameters;
            // The interface cast is required to reach the explicit member.
            SetSubscriptionPropertiesResponse retVal = ((ReportingService2005Soap)(this)).SetSubscriptionProperties(inValue);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Starts the channel's asynchronous update call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetSubscriptionProperties(SetSubscriptionPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetSubscriptionProperties(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin form that fills the update request, then starts the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetSubscriptionProperties(BatchHeader BatchHeader, string SubscriptionID, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters, System.AsyncCallback callback, object asyncState) {
            SetSubscriptionPropertiesRequest inValue = new SetSubscriptionPropertiesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.SubscriptionID = SubscriptionID;
            inValue.ExtensionSettings = ExtensionSettings;
            inValue.Description = Description;
            inValue.EventType = EventType;
            inValue.MatchData = MatchData;
            inValue.Parameters = Parameters;
            return ((ReportingService2005Soap)(this)).BeginSetSubscriptionProperties(inValue, callback, asyncState);
        }
        
        /// <summary>
        /// Completes the asynchronous update and returns the response message, throwing on a fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetSubscriptionPropertiesResponse ReportingService2005Soap.EndSetSubscriptionProperties(System.IAsyncResult result) {
            return base.Channel.EndSetSubscriptionProperties(result);
        }
        
        /// <summary>
        /// Returns the header, which is the only response member this wrapper reads.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetSubscriptionProperties(System.IAsyncResult result) {
            SetSubscriptionPropertiesResponse retVal = ((ReportingService2005Soap)(this)).EndSetSubscriptionProperties(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 1 is read as the SubscriptionID string. The remaining positions follow the same
        /// order as OnBeginCreateSubscription.
        /// </summary>
        private System.IAsyncResult OnBeginSetSubscriptionProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string SubscriptionID = ((string)(inValues[1]));
            ExtensionSettings ExtensionSettings = ((ExtensionSettings)(inValues[2]));
            string Description = ((string)(inValues[3]));
            string EventType = ((string)(inValues[4]));
            string MatchData = ((string)(inValues[5]));
            ParameterValue[] Parameters = ((ParameterValue[])(inValues[6]));
            return this.BeginSetSubscriptionProperties(BatchHeader, SubscriptionID, ExtensionSettings, Description, EventType, MatchData, Parameters, callback, asyncState);
        }
        
        /// <summary>
        /// The only result is the header, so Results has one element.
        /// </summary>
        private object[] OnEndSetSubscriptionProperties(System.IAsyncResult result) {
            ServerInfoHeader retVal = this.EndSetSubscriptionProperties(result);
            return new object[] {
                    retVal};
        }
        
        /// <summary>
        /// Raises SetSubscriptionPropertiesCompleted with the ClientBase outcome, if a handler is
        /// attached.
        /// </summary>
        private void OnSetSubscriptionPropertiesCompleted(object state) {
            if ((this.SetSubscriptionPropertiesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetSubscriptionPropertiesCompleted(this, new SetSubscriptionPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Forwards all arguments with a null user state to the overload that accepts userState.
        /// </summary>
        public void SetSubscriptionPropertiesAsync(BatchHeader BatchHeader, string SubscriptionID, ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, ParameterValue[] Parameters) {
            this.SetSubscriptionPropertiesAsync(BatchHeader, SubscriptionID, ExtensionSettings, Description, EventType, MatchData, Parameters, null);
        }
    }
}
