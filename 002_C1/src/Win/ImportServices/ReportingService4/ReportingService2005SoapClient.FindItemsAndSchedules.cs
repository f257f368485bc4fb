/*
 * Wraps several operations of a reporting SOAP web service in one WCF client class: report
 * history, item search and schedules. Each operation is exposed in one or more of three calling
 * styles: a blocking method, a Begin/End pair for the IAsyncResult pattern, and an event-based
 * ...Async method. An explicit interface member sends a request message object straight over
 * base.Channel. The public wrappers build that message from separate arguments, call the explicit
 * member through an interface cast, and return the response's ServerInfoHeader, with any further
 * data passed back through out parameters. The ...Async methods hand private OnBegin, OnEnd and
 * On...Completed adapters to ClientBase.InvokeAsync, which moves arguments and results between
 * them as object arrays whose element order both sides must agree on.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    using System.Diagnostics;
    using System.ComponentModel;
    using System;
    using System.Xml.Serialization;
    using System.ServiceModel;
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        
        /// <summary>
        /// Runs as the SendOrPostCallback that InvokeAsync posts once the call has finished. The
        /// state object is the InvokeAsyncCompletedEventArgs that InvokeAsync built, holding the
        /// results array from the end adapter, any exception, the cancel flag and the caller's
        /// userState.
        /// </summary>
        private void OnListReportHistoryCompleted(object state) {
            // Checking for subscribers first means nothing is cast or allocated when no handler is
            // attached, and the finished result is then simply dropped.
            if ((this.ListReportHistoryCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                // The sender is this client, not the underlying channel. e.Results is passed on
                // whole, so its element order is exactly the order the end adapter produced.
                this.ListReportHistoryCompleted(this, new ListReportHistoryCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Convenience overload that passes null as userState, so the completed events of
        /// overlapping calls cannot be told apart by their UserState.
        /// </summary>
        public void ListReportHistoryAsync(string Report) {
            this.ListReportHistoryAsync(Report, null);
        }
        
        /// <summary>
        /// Returns at once without blocking, and the outcome arrives only through
        /// ListReportHistoryCompleted. InvokeAsync posts that completion to the synchronization
        /// context current when the call started, such as the UI thread of a Windows Forms
        /// application.
        /// </summary>
        public void ListReportHistoryAsync(string Report, object userState) {
            // The three delegates are created on first use and kept in fields, so every later call
            // reuses the same instances instead of allocating new ones.
            if ((this.onBeginListReportHistoryDelegate == null)) {
                this.onBeginListReportHistoryDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListReportHistory);
            }
            if ((this.onEndListReportHistoryDelegate == null)) {
                this.onEndListReportHistoryDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListReportHistory);
            }
            if ((this.onListReportHistoryCompletedDelegate == null)) {
                this.onListReportHistoryCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListReportHistoryCompleted);
            }
            // The argument array holds a single element, Report at index 0. The begin adapter
            // reads it back by that index, so the two places must change together.
            base.InvokeAsync(this.onBeginListReportHistoryDelegate, new object[] {
                        Report}, this.onEndListReportHistoryDelegate, this.onListReportHistoryCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member, hidden from the default IntelliSense list by
        /// EditorBrowsable(Advanced). It sends the whole request message over base.Channel and
        /// returns the response message unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        DeleteReportHistorySnapshotResponse ReportingService2005Soap.DeleteReportHistorySnapshot(DeleteReportHistorySnapshotRequest request) {
            return base.Channel.DeleteReportHistorySnapshot(request);
        }
        
        /// <summary>
        /// Blocking form that waits until the service replies or the channel throws. It returns
        /// only the ServerInfoHeader because this response carries no other data.
        /// </summary>
        public ServerInfoHeader DeleteReportHistorySnapshot(BatchHeader BatchHeader, string Report, string HistoryID) {
            // The three arguments are copied into one request object, because the channel contract
            // takes a single message rather than separate parameters.
            DeleteReportHistorySnapshotRequest inValue = new DeleteReportHistorySnapshotRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.HistoryID = HistoryID;
            // The interface cast is what reaches the explicit member above: that member is not
            // visible through a class reference, and the public overload of the same name takes
            // different parameters.
            DeleteReportHistorySnapshotResponse retVal = ((ReportingService2005Soap)(this)).DeleteReportHistorySnapshot(inValue);
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginDeleteReportHistorySnapshot(DeleteReportHistorySnapshotRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginDeleteReportHistorySnapshot(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the IAsyncResult pattern. It builds the same request as the blocking form
        /// and returns straight away; when the callback fires, EndDeleteReportHistorySnapshot must
        /// be called with the returned IAsyncResult to get the header or to see any fault.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginDeleteReportHistorySnapshot(BatchHeader BatchHeader, string Report, string HistoryID, System.AsyncCallback callback, object asyncState) {
            DeleteReportHistorySnapshotRequest inValue = new DeleteReportHistorySnapshotRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Report = Report;
            inValue.HistoryID = HistoryID;
            return ((ReportingService2005Soap)(this)).BeginDeleteReportHistorySnapshot(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        DeleteReportHistorySnapshotResponse ReportingService2005Soap.EndDeleteReportHistorySnapshot(System.IAsyncResult result) {
            return base.Channel.EndDeleteReportHistorySnapshot(result);
        }
        
        /// <summary>
        /// End half of the pattern. It waits if the call is still running, lets any channel or SOAP
        /// fault surface here, and reduces the response message to its header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndDeleteReportHistorySnapshot(System.IAsyncResult result) {
            DeleteReportHistorySnapshotResponse retVal = ((ReportingService2005Soap)(this)).EndDeleteReportHistorySnapshot(result);
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin adapter for InvokeAsync. It unpacks the argument array built in
        /// DeleteReportHistorySnapshotAsync by position: BatchHeader at 0, Report at 1, HistoryID
        /// at 2. If Report and HistoryID were swapped on one side, both casts would still succeed
        /// because both values are strings, and the service would silently receive them the wrong
        /// way round.
        /// </summary>
        private System.IAsyncResult OnBeginDeleteReportHistorySnapshot(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Report = ((string)(inValues[1]));
            string HistoryID = ((string)(inValues[2]));
            return this.BeginDeleteReportHistorySnapshot(BatchHeader, Report, HistoryID, callback, asyncState);
        }
        
        /// <summary>
        /// End adapter that turns the single header into a one-element results array. InvokeAsync
        /// forwards that array as e.Results to the completed callback.
        /// </summary>
        private object[] OnEndDeleteReportHistorySnapshot(System.IAsyncResult result) {
            ServerInfoHeader ServerInfoHeader = this.EndDeleteReportHistorySnapshot(result);
            return new object[] {
                    ServerInfoHeader};
        }
        
        /// <summary>
        /// Completion callback for the delete call. It wraps the same four values from InvokeAsync
        /// in DeleteReportHistorySnapshotCompletedEventArgs, and it does so only if a handler is
        /// attached.
        /// </summary>
        private void OnDeleteReportHistorySnapshotCompleted(object state) {
            if ((this.DeleteReportHistorySnapshotCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.DeleteReportHistorySnapshotCompleted(this, new DeleteReportHistorySnapshotCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Passes a null userState through to the full overload below.
        /// </summary>
        public void DeleteReportHistorySnapshotAsync(BatchHeader BatchHeader, string Report, string HistoryID) {
            this.DeleteReportHistorySnapshotAsync(BatchHeader, Report, HistoryID, null);
        }
        
        /// <summary>
        /// Event-based form. Any fault from the call is not thrown here; it reaches handlers as the
        /// error carried in the completed event.
        /// </summary>
        public void DeleteReportHistorySnapshotAsync(BatchHeader BatchHeader, string Report, string HistoryID, object userState) {
            if ((this.onBeginDeleteReportHistorySnapshotDelegate == null)) {
                this.onBeginDeleteReportHistorySnapshotDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginDeleteReportHistorySnapshot);
            }
            if ((this.onEndDeleteReportHistorySnapshotDelegate == null)) {
                this.onEndDeleteReportHistorySnapshotDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndDeleteReportHistorySnapshot);
            }
            if ((this.onDeleteReportHistorySnapshotCompletedDelegate == null)) {
                this.onDeleteReportHistorySnapshotCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnDeleteReportHistorySnapshotCompleted);
            }
            // Packing order BatchHeader, Report, HistoryID must match the indexes 0, 1 and 2 that
            // OnBeginDeleteReportHistorySnapshot reads.
            base.InvokeAsync(this.onBeginDeleteReportHistorySnapshotDelegate, new object[] {
                        BatchHeader,
                        Report,
                        HistoryID}, this.onEndDeleteReportHistorySnapshotDelegate, this.onDeleteReportHistorySnapshotCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Sends the search request message unchanged over the channel and returns the response
        /// message as received.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        FindItemsResponse ReportingService2005Soap.FindItems(FindItemsRequest request) {
            return base.Channel.FindItems(request);
        }
        
        /// <summary>
        /// Folder, BooleanOperator and Conditions go into the request unchanged. The response's
        /// Items array comes back through the out parameter, and the header is the return value.
        /// </summary>
        public ServerInfoHeader FindItems(string Folder, BooleanOperatorEnum BooleanOperator, SearchCondition[] Conditions, out CatalogItem[] Items) {
            FindItemsRequest inValue = new FindItemsRequest();
            inValue.Folder = Folder;
            inValue.BooleanOperator = BooleanOperator;
            inValue.Conditions = Conditions;
            FindItemsResponse retVal = ((ReportingService2005Soap)(this)).FindItems(inValue);
            // Items is the same array reference the response holds, so an empty or absent result
            // reaches the caller exactly as it was deserialized.
            Items = retVal.Items;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginFindItems(FindItemsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginFindItems(request, callback, asyncState);
        }
        
        /// <summary>
        /// Starts the search without blocking. Items can only be obtained later through
        /// EndFindItems, because the Begin call has no out parameter.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginFindItems(string Folder, BooleanOperatorEnum BooleanOperator, SearchCondition[] Conditions, System.AsyncCallback callback, object asyncState) {
            FindItemsRequest inValue = new FindItemsRequest();
            inValue.Folder = Folder;
            inValue.BooleanOperator = BooleanOperator;
            inValue.Conditions = Conditions;
            return ((ReportingService2005Soap)(this)).BeginFindItems(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        FindItemsResponse ReportingService2005Soap.EndFindItems(System.IAsyncResult result) {
            return base.Channel.EndFindItems(result);
        }
        
        /// <summary>
        /// Completes the search started by BeginFindItems. It returns the header and assigns Items
        /// from the response; any fault from the call is raised here rather than at Begin.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndFindItems(System.IAsyncResult result, out CatalogItem[] Items) {
            FindItemsResponse retVal = ((ReportingService2005Soap)(this)).EndFindItems(result);
            Items = retVal.Items;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Argument positions are Folder at 0, BooleanOperator at 1 and Conditions at 2. The enum
        /// value was boxed when FindItemsAsync put it into the object array, and this cast unboxes
        /// it.
        /// </summary>
        private System.IAsyncResult OnBeginFindItems(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Folder = ((string)(inValues[0]));
            BooleanOperatorEnum BooleanOperator = ((BooleanOperatorEnum)(inValues[1]));
            SearchCondition[] Conditions = ((SearchCondition[])(inValues[2]));
            return this.BeginFindItems(Folder, BooleanOperator, Conditions, callback, asyncState);
        }
        
        /// <summary>
        /// GetDefaultValueForInitialization gives the local the default value of its type, null for
        /// an array, and the out argument then overwrites it. The results are ordered Items at 0
        /// and header at 1, so with three matches e.Results[0] holds a three-element CatalogItem
        /// array and e.Results[1] holds the header.
        /// </summary>
        private object[] OnEndFindItems(System.IAsyncResult result) {
            CatalogItem[] Items = this.GetDefaultValueForInitialization<CatalogItem[]>();
            ServerInfoHeader ServerInfoHeader = this.EndFindItems(result, out Items);
            return new object[] {
                    Items,
                    ServerInfoHeader};
        }
        
        /// <summary>
        /// Raises FindItemsCompleted with the two-element results array, and only if a handler is
        /// attached.
        /// </summary>
        private void OnFindItemsCompleted(object state) {
            if ((this.FindItemsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.FindItemsCompleted(this, new FindItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Passes a null userState through to the full overload below.
        /// </summary>
        public void FindItemsAsync(string Folder, BooleanOperatorEnum BooleanOperator, SearchCondition[] Conditions) {
            this.FindItemsAsync(Folder, BooleanOperator, Conditions, null);
        }
        
        /// <summary>
        /// Event-based search. The found items reach subscribers only through FindItemsCompleted,
        /// never as a return value.
        /// </summary>
        public void FindItemsAsync(string Folder, BooleanOperatorEnum BooleanOperator, SearchCondition[] Conditions, object userState) {
            if ((this.onBeginFindItemsDelegate == null)) {
                this.onBeginFindItemsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginFindItems);
            }
            if ((this.onEndFindItemsDelegate == null)) {
                this.onEndFindItemsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndFindItems);
            }
            if ((this.onFindItemsCompletedDelegate == null)) {
                this.onFindItemsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnFindItemsCompleted);
            }
            // Packing order Folder, BooleanOperator, Conditions must match the indexes read in
            // OnBeginFindItems.
            base.InvokeAsync(this.onBeginFindItemsDelegate, new object[] {
                        Folder,
                        BooleanOperator,
                        Conditions}, this.onEndFindItemsDelegate, this.onFindItemsCompletedDelegate, userState);
        }

		/// <summary>
		/// Sends the create request message unchanged over the channel and returns the response
		/// message as received.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		CreateScheduleResponse ReportingService2005Soap.CreateSchedule(CreateScheduleRequest request) {
			return base.Channel.CreateSchedule(request);
		}
		
		/// <summary>
		/// The new schedule's ScheduleID is read from the response after the call. It is a string,
		/// the same type that DeleteSchedule, SetScheduleProperties, GetScheduleProperties and
		/// ListScheduledReports take as their ScheduleID argument.
		/// </summary>
		public ServerInfoHeader CreateSchedule(BatchHeader BatchHeader, string Name, ScheduleDefinition ScheduleDefinition, out string ScheduleID) {
			CreateScheduleRequest inValue = new CreateScheduleRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.Name = Name;
			inValue.ScheduleDefinition = ScheduleDefinition;
			CreateScheduleResponse retVal = ((ReportingService2005Soap)(this)).CreateSchedule(inValue);
			ScheduleID = retVal.ScheduleID;
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult ReportingService2005Soap.BeginCreateSchedule(CreateScheduleRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginCreateSchedule(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the pattern. The schedule ID is only available after calling
		/// EndCreateSchedule with the returned IAsyncResult.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginCreateSchedule(BatchHeader BatchHeader, string Name, ScheduleDefinition ScheduleDefinition, System.AsyncCallback callback, object asyncState) {
			CreateScheduleRequest inValue = new CreateScheduleRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.Name = Name;
			inValue.ScheduleDefinition = ScheduleDefinition;
			return ((ReportingService2005Soap)(this)).BeginCreateSchedule(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		CreateScheduleResponse ReportingService2005Soap.EndCreateSchedule(System.IAsyncResult result) {
			return base.Channel.EndCreateSchedule(result);
		}
		
		/// <summary>
		/// Waits for completion if needed, then returns the header and passes the response's
		/// ScheduleID back through the out parameter.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public ServerInfoHeader EndCreateSchedule(System.IAsyncResult result, out string ScheduleID) {
			CreateScheduleResponse retVal = ((ReportingService2005Soap)(this)).EndCreateSchedule(result);
			ScheduleID = retVal.ScheduleID;
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Argument positions are BatchHeader at 0, Name at 1 and ScheduleDefinition at 2. A
		/// mismatch with CreateScheduleAsync shows up here as an InvalidCastException.
		/// </summary>
		private System.IAsyncResult OnBeginCreateSchedule(object[] inValues, System.AsyncCallback callback, object asyncState) {
			BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
			string Name = ((string)(inValues[1]));
			ScheduleDefinition ScheduleDefinition = ((ScheduleDefinition)(inValues[2]));
			return this.BeginCreateSchedule(BatchHeader, Name, ScheduleDefinition, callback, asyncState);
		}
		
		/// <summary>
		/// Results are ordered ScheduleID at 0 and header at 1. In the blocking form the ID is an
		/// out value and the header is the return value, so the two forms order them differently.
		/// </summary>
		private object[] OnEndCreateSchedule(System.IAsyncResult result) {
			string ScheduleID = this.GetDefaultValueForInitialization<string>();
			ServerInfoHeader ServerInfoHeader = this.EndCreateSchedule(result, out ScheduleID);
			return new object[] {
					ScheduleID,
					ServerInfoHeader};
		}
		
		/// <summary>
		/// Raises CreateScheduleCompleted only when there are subscribers, passing through results,
		/// error, cancel flag and userState.
		/// </summary>
		private void OnCreateScheduleCompleted(object state) {
			if ((this.CreateScheduleCompleted != null)) {
				System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
				this.CreateScheduleCompleted(this, new CreateScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Passes a null userState through to the full overload below.
		/// </summary>
		public void CreateScheduleAsync(BatchHeader BatchHeader, string Name, ScheduleDefinition ScheduleDefinition) {
			this.CreateScheduleAsync(BatchHeader, Name, ScheduleDefinition, null);
		}
		
		/// <summary>
		/// Event-based create. The new schedule's ID reaches subscribers only inside the completed
		/// event's results.
		/// </summary>
		public void CreateScheduleAsync(BatchHeader BatchHeader, string Name, ScheduleDefinition ScheduleDefinition, object userState) {
			if ((this.onBeginCreateScheduleDelegate == null)) {
				this.onBeginCreateScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateSchedule);
			}
			if ((this.onEndCreateScheduleDelegate == null)) {
				this.onEndCreateScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateSchedule);
			}
			if ((this.onCreateScheduleCompletedDelegate == null)) {
				this.onCreateScheduleCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateScheduleCompleted);
			}
			// Packing order BatchHeader, Name, ScheduleDefinition must match the indexes read in
			// OnBeginCreateSchedule.
			base.InvokeAsync(this.onBeginCreateScheduleDelegate, new object[] {
						BatchHeader,
						Name,
						ScheduleDefinition}, this.onEndCreateScheduleDelegate, this.onCreateScheduleCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the delete request message unchanged over the channel and returns the response
		/// message as received.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		DeleteScheduleResponse ReportingService2005Soap.DeleteSchedule(DeleteScheduleRequest request) {
			return base.Channel.DeleteSchedule(request);
		}
		
		/// <summary>
		/// Sends only the batch header and the schedule's ID, and returns just the header from the
		/// response.
		/// </summary>
		public ServerInfoHeader DeleteSchedule(BatchHeader BatchHeader, string ScheduleID) {
			DeleteScheduleRequest inValue = new DeleteScheduleRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.ScheduleID = ScheduleID;
			DeleteScheduleResponse retVal = ((ReportingService2005Soap)(this)).DeleteSchedule(inValue);
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult ReportingService2005Soap.BeginDeleteSchedule(DeleteScheduleRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginDeleteSchedule(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the pattern. Call EndDeleteSchedule with the returned IAsyncResult to
		/// finish the call and see any fault.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginDeleteSchedule(BatchHeader BatchHeader, string ScheduleID, System.AsyncCallback callback, object asyncState) {
			DeleteScheduleRequest inValue = new DeleteScheduleRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.ScheduleID = ScheduleID;
			return ((ReportingService2005Soap)(this)).BeginDeleteSchedule(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		DeleteScheduleResponse ReportingService2005Soap.EndDeleteSchedule(System.IAsyncResult result) {
			return base.Channel.EndDeleteSchedule(result);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public ServerInfoHeader EndDeleteSchedule(System.IAsyncResult result) {
			DeleteScheduleResponse retVal = ((ReportingService2005Soap)(this)).EndDeleteSchedule(result);
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Argument positions are BatchHeader at 0 and ScheduleID at 1.
		/// </summary>
		private System.IAsyncResult OnBeginDeleteSchedule(object[] inValues, System.AsyncCallback callback, object asyncState) {
			BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
			string ScheduleID = ((string)(inValues[1]));
			return this.BeginDeleteSchedule(BatchHeader, ScheduleID, callback, asyncState);
		}
		
		/// <summary>
		/// One-element results array holding only the header.
		/// </summary>
		private object[] OnEndDeleteSchedule(System.IAsyncResult result) {
			ServerInfoHeader ServerInfoHeader = this.EndDeleteSchedule(result);
			return new object[] {
					ServerInfoHeader};
		}
		
		private void OnDeleteScheduleCompleted(object state) {
			if ((this.DeleteScheduleCompleted != null)) {
				System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
				this.DeleteScheduleCompleted(this, new DeleteScheduleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Passes a null userState through to the full overload below.
		/// </summary>
		public void DeleteScheduleAsync(BatchHeader BatchHeader, string ScheduleID) {
			this.DeleteScheduleAsync(BatchHeader, ScheduleID, null);
		}
		
		/// <summary>
		/// Event-based delete. Failure is reported only through the error carried in
		/// DeleteScheduleCompleted.
		/// </summary>
		public void DeleteScheduleAsync(BatchHeader BatchHeader, string ScheduleID, object userState) {
			if ((this.onBeginDeleteScheduleDelegate == null)) {
				this.onBeginDeleteScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginDeleteSchedule);
			}
			if ((this.onEndDeleteScheduleDelegate == null)) {
				this.onEndDeleteScheduleDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndDeleteSchedule);
			}
			if ((this.onDeleteScheduleCompletedDelegate == null)) {
				this.onDeleteScheduleCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnDeleteScheduleCompleted);
			}
			// Packing order BatchHeader, ScheduleID must match the indexes read in
			// OnBeginDeleteSchedule.
			base.InvokeAsync(this.onBeginDeleteScheduleDelegate, new object[] {
						BatchHeader,
						ScheduleID}, this.onEndDeleteScheduleDelegate, this.onDeleteScheduleCompletedDelegate, userState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		SetSchedulePropertiesResponse ReportingService2005Soap.SetScheduleProperties(SetSchedulePropertiesRequest request) {
			return base.Channel.SetScheduleProperties(request);
		}
		
		/// <summary>
		/// Name, ScheduleID and ScheduleDefinition are sent together in a single request, and the
		/// header is the only value read back.
		/// </summary>
		public ServerInfoHeader SetScheduleProperties(BatchHeader BatchHeader, string Name, string ScheduleID, ScheduleDefinition ScheduleDefinition) {
			SetSchedulePropertiesRequest inValue = new SetSchedulePropertiesRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.Name = Name;
			inValue.ScheduleID = ScheduleID;
			inValue.ScheduleDefinition = ScheduleDefinition;
			SetSchedulePropertiesResponse retVal = ((ReportingService2005Soap)(this)).SetScheduleProperties(inValue);
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult ReportingService2005Soap.BeginSetScheduleProperties(SetSchedulePropertiesRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginSetScheduleProperties(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the pattern, taking the same four values as the blocking form plus the
		/// callback and state.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginSetScheduleProperties(BatchHeader BatchHeader, string Name, string ScheduleID, ScheduleDefinition ScheduleDefinition, System.AsyncCallback callback, object asyncState) {
			SetSchedulePropertiesRequest inValue = new SetSchedulePropertiesRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.Name = Name;
			inValue.ScheduleID = ScheduleID;
			inValue.ScheduleDefinition = ScheduleDefinition;
			return ((ReportingService2005Soap)(this)).BeginSetScheduleProperties(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		SetSchedulePropertiesResponse ReportingService2005Soap.EndSetScheduleProperties(System.IAsyncResult result) {
			return base.Channel.EndSetScheduleProperties(result);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public ServerInfoHeader EndSetScheduleProperties(System.IAsyncResult result) {
			SetSchedulePropertiesResponse retVal = ((ReportingService2005Soap)(this)).EndSetScheduleProperties(result);
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Four positions are used: BatchHeader at 0, Name at 1, ScheduleID at 2 and
		/// ScheduleDefinition at 3. Name and ScheduleID are both strings, so swapping them on
		/// either side still casts without error and sends the wrong values.
		/// </summary>
		private System.IAsyncResult OnBeginSetScheduleProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
			BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
			string Name = ((string)(inValues[1]));
			string ScheduleID = ((string)(inValues[2]));
			ScheduleDefinition ScheduleDefinition = ((ScheduleDefinition)(inValues[3]));
			return this.BeginSetScheduleProperties(BatchHeader, Name, ScheduleID, ScheduleDefinition, callback, asyncState);
		}
		
		/// <summary>
		/// One-element results array holding only the header.
		/// </summary>
		private object[] OnEndSetScheduleProperties(System.IAsyncResult result) {
			ServerInfoHeader ServerInfoHeader = this.EndSetScheduleProperties(result);
			return new object[] {
					ServerInfoHeader};
		}
		
		/// <summary>
		/// Raises SetSchedulePropertiesCompleted only when there are subscribers.
		/// </summary>
		private void OnSetSchedulePropertiesCompleted(object state) {
			if ((this.SetSchedulePropertiesCompleted != null)) {
				System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
				this.SetSchedulePropertiesCompleted(this, new SetSchedulePropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Passes a null userState through to the full overload below.
		/// </summary>
		public void SetSchedulePropertiesAsync(BatchHeader BatchHeader, string Name, string ScheduleID, ScheduleDefinition ScheduleDefinition) {
			this.SetSchedulePropertiesAsync(BatchHeader, Name, ScheduleID, ScheduleDefinition, null);
		}
		
		/// <summary>
		/// Event-based form of the schedule update, using the same lazily created delegates as the
		/// other operations.
		/// </summary>
		public void SetSchedulePropertiesAsync(BatchHeader BatchHeader, string Name, string ScheduleID, ScheduleDefinition ScheduleDefinition, object userState) {
			if ((this.onBeginSetSchedulePropertiesDelegate == null)) {
				this.onBeginSetSchedulePropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetScheduleProperties);
			}
			if ((this.onEndSetSchedulePropertiesDelegate == null)) {
				this.onEndSetSchedulePropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetScheduleProperties);
			}
			if ((this.onSetSchedulePropertiesCompletedDelegate == null)) {
				this.onSetSchedulePropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetSchedulePropertiesCompleted);
			}
			// Packing order must match the four indexes read in OnBeginSetScheduleProperties.
			base.InvokeAsync(this.onBeginSetSchedulePropertiesDelegate, new object[] {
						BatchHeader,
						Name,
						ScheduleID,
						ScheduleDefinition}, this.onEndSetSchedulePropertiesDelegate, this.onSetSchedulePropertiesCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the request message for the schedule lookup unchanged over the channel and returns
		/// the response message as received.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		GetSchedulePropertiesResponse ReportingService2005Soap.GetScheduleProperties(GetSchedulePropertiesRequest request) {
			return base.Channel.GetScheduleProperties(request);
		}
		
		/// <summary>
		/// Takes only a ScheduleID and, unlike the calls that change schedules, no BatchHeader. The
		/// response's Schedule is passed back through the out parameter.
		/// </summary>
		public ServerInfoHeader GetScheduleProperties(string ScheduleID, out Schedule Schedule) {
			GetSchedulePropertiesRequest inValue = new GetSchedulePropertiesRequest();
			inValue.ScheduleID = ScheduleID;
			GetSchedulePropertiesResponse retVal = ((ReportingService2005Soap)(this)).GetScheduleProperties(inValue);
			Schedule = retVal.Schedule;
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult ReportingService2005Soap.BeginGetScheduleProperties(GetSchedulePropertiesRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginGetScheduleProperties(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the pattern. The Schedule is only available through
		/// EndGetScheduleProperties.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginGetScheduleProperties(string ScheduleID, System.AsyncCallback callback, object asyncState) {
			GetSchedulePropertiesRequest inValue = new GetSchedulePropertiesRequest();
			inValue.ScheduleID = ScheduleID;
			return ((ReportingService2005Soap)(this)).BeginGetScheduleProperties(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		GetSchedulePropertiesResponse ReportingService2005Soap.EndGetScheduleProperties(System.IAsyncResult result) {
			return base.Channel.EndGetScheduleProperties(result);
		}
		
		/// <summary>
		/// Returns the header and assigns the response's Schedule to the out parameter once the
		/// call has completed.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public ServerInfoHeader EndGetScheduleProperties(System.IAsyncResult result, out Schedule Schedule) {
			GetSchedulePropertiesResponse retVal = ((ReportingService2005Soap)(this)).EndGetScheduleProperties(result);
			Schedule = retVal.Schedule;
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Reads the only argument, ScheduleID, from position 0.
		/// </summary>
		private System.IAsyncResult OnBeginGetScheduleProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
			string ScheduleID = ((string)(inValues[0]));
			return this.BeginGetScheduleProperties(ScheduleID, callback, asyncState);
		}
		
		/// <summary>
		/// Schedule starts as the default value of its type and is then overwritten by the out
		/// argument. The results are ordered Schedule at 0 and header at 1.
		/// </summary>
		private object[] OnEndGetScheduleProperties(System.IAsyncResult result) {
			Schedule Schedule = this.GetDefaultValueForInitialization<Schedule>();
			ServerInfoHeader ServerInfoHeader = this.EndGetScheduleProperties(result, out Schedule);
			return new object[] {
					Schedule,
					ServerInfoHeader};
		}
		
		/// <summary>
		/// Raises GetSchedulePropertiesCompleted only when there are subscribers.
		/// </summary>
		private void OnGetSchedulePropertiesCompleted(object state) {
			if ((this.GetSchedulePropertiesCompleted != null)) {
				System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
				this.GetSchedulePropertiesCompleted(this, new GetSchedulePropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Passes a null userState through to the full overload below.
		/// </summary>
		public void GetSchedulePropertiesAsync(string ScheduleID) {
			this.GetSchedulePropertiesAsync(ScheduleID, null);
		}
		
		/// <summary>
		/// Event-based lookup. The Schedule reaches subscribers only inside the completed event's
		/// results.
		/// </summary>
		public void GetSchedulePropertiesAsync(string ScheduleID, object userState) {
			if ((this.onBeginGetSchedulePropertiesDelegate == null)) {
				this.onBeginGetSchedulePropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetScheduleProperties);
			}
			if ((this.onEndGetSchedulePropertiesDelegate == null)) {
				this.onEndGetSchedulePropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetScheduleProperties);
			}
			if ((this.onGetSchedulePropertiesCompletedDelegate == null)) {
				this.onGetSchedulePropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetSchedulePropertiesCompleted);
			}
			// The one-element argument array holds ScheduleID at index 0, as
			// OnBeginGetScheduleProperties expects.
			base.InvokeAsync(this.onBeginGetSchedulePropertiesDelegate, new object[] {
						ScheduleID}, this.onEndGetSchedulePropertiesDelegate, this.onGetSchedulePropertiesCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the listing request message unchanged over the channel and returns the response
		/// message as received.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		ListScheduledReportsResponse ReportingService2005Soap.ListScheduledReports(ListScheduledReportsRequest request) {
			return base.Channel.ListScheduledReports(request);
		}
		
		/// <summary>
		/// Sends just the ScheduleID. The response's Reports array comes back through the out
		/// parameter, and the header is the return value.
		/// </summary>
		public ServerInfoHeader ListScheduledReports(string ScheduleID, out CatalogItem[] Reports) {
			ListScheduledReportsRequest inValue = new ListScheduledReportsRequest();
			inValue.ScheduleID = ScheduleID;
			ListScheduledReportsResponse retVal = ((ReportingService2005Soap)(this)).ListScheduledReports(inValue);
			Reports = retVal.Reports;
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult ReportingService2005Soap.BeginListScheduledReports(ListScheduledReportsRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginListScheduledReports(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the pattern. The Reports array is only available through
		/// EndListScheduledReports.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginListScheduledReports(string ScheduleID, System.AsyncCallback callback, object asyncState) {
			ListScheduledReportsRequest inValue = new ListScheduledReportsRequest();
			inValue.ScheduleID = ScheduleID;
			return ((ReportingService2005Soap)(this)).BeginListScheduledReports(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		ListScheduledReportsResponse ReportingService2005Soap.EndListScheduledReports(System.IAsyncResult result) {
			return base.Channel.EndListScheduledReports(result);
		}
		
		/// <summary>
		/// Waits for completion if needed, then returns the header and assigns Reports from the
		/// response.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public ServerInfoHeader EndListScheduledReports(System.IAsyncResult result, out CatalogItem[] Reports) {
			ListScheduledReportsResponse retVal = ((ReportingService2005Soap)(this)).EndListScheduledReports(result);
			Reports = retVal.Reports;
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Reads ScheduleID from position 0 of the argument array and starts the Begin call with
		/// it.
		/// </summary>
		private System.IAsyncResult OnBeginListScheduledReports(object[] inValues, System.AsyncCallback callback, object asyncState) {
			string ScheduleID = ((string)(inValues[0]));
			return this.BeginListScheduledReports(ScheduleID, callback, asyncState);
		}
	}
}
