/*
 * Exposes a set of remote report-server operations on a WCF client, with each offered as a
 * synchronous call, a Begin/End pair and an event-based Async call. Synchronous and Begin/End
 * methods copy loose arguments into a request message, pass it through an explicit interface
 * implementation to base.Channel, and return the response's ServerInfoHeader, with its other
 * members copied to out parameters. Each Async method lazily creates three delegates, caches them
 * in fields and hands them to ClientBase.InvokeAsync, which runs the OnBegin method, then the
 * OnEnd method, then posts the On...Completed method. The argument array built by an Async method
 * must match the index order its OnBegin method reads back, and each OnEnd method fixes the order
 * of values in e.Results.
 */
using System;
using System.ComponentModel;
using System.Xml.Serialization;
using System.ServiceModel;
using System.CodeDom.Compiler;

namespace C1.Win.ImportServices.ReportingService4 {
	public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>, C1.Win.ImportServices.ReportingService4.ReportingService2005Soap {
		
		/// <summary>
		/// Starts the set-subscription-properties call without blocking; the outcome arrives only
		/// through the completion method that the third delegate points at, and userState is
		/// carried through unchanged so the caller can tell overlapping calls apart.
		/// </summary>
		public void SetSubscriptionPropertiesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string SubscriptionID, C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, string Description, string EventType, string MatchData, C1.Win.ImportServices.ReportingService4.ParameterValue[] Parameters, object userState) {
			// Each delegate is created on the first call and kept in a field, so later calls on
			// the same client reuse the same three delegate instances instead of allocating new
			// ones.
			if ((this.onBeginSetSubscriptionPropertiesDelegate == null)) {
				this.onBeginSetSubscriptionPropertiesDelegate = new BeginOperationDelegate(this.OnBeginSetSubscriptionProperties);
			}
			if ((this.onEndSetSubscriptionPropertiesDelegate == null)) {
				this.onEndSetSubscriptionPropertiesDelegate = new EndOperationDelegate(this.OnEndSetSubscriptionProperties);
			}
			// InvokeAsync posts this callback through the synchronization context it captures when
			// the call starts, so in a WinForms app started from the UI thread the completion
			// method runs on that thread.
			if ((this.onSetSubscriptionPropertiesCompletedDelegate == null)) {
				this.onSetSubscriptionPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetSubscriptionPropertiesCompleted);
			}
			// The order of this array is a contract with the begin method, which reads the values
			// back by position: BatchHeader must be at index 0 and Parameters at index 6.
			InvokeAsync(this.onBeginSetSubscriptionPropertiesDelegate, new object[] {
						BatchHeader,
						SubscriptionID,
						ExtensionSettings,
						Description,
						EventType,
						MatchData,
						Parameters}, this.onEndSetSubscriptionPropertiesDelegate, this.onSetSubscriptionPropertiesCompletedDelegate, userState);
		}

		/// <summary>
		/// Explicit interface implementation that sends the raw request message over the channel;
		/// EditorBrowsable Advanced hides it from IntelliSense by default, and it is reachable only
		/// through a ReportingService2005Soap reference.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetDataDrivenSubscriptionProperties(C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesRequest request) {
			// base.Channel is the proxy ClientBase builds for the contract; any communication or
			// fault exception raised by the call propagates to the caller unchanged.
			return base.Channel.SetDataDrivenSubscriptionProperties(request);
		}
		
		/// <summary>
		/// Synchronous form that takes the message members as separate arguments and blocks until
		/// the reply arrives.
		/// </summary>
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetDataDrivenSubscriptionProperties(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string DataDrivenSubscriptionID, C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters) {
			// Every argument, including nulls, is copied into the request as passed; nothing is
			// checked or defaulted here.
			C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.DataDrivenSubscriptionID = DataDrivenSubscriptionID;
			inValue.ExtensionSettings = ExtensionSettings;
			inValue.DataRetrievalPlan = DataRetrievalPlan;
			inValue.Description = Description;
			inValue.EventType = EventType;
			inValue.MatchData = MatchData;
			inValue.Parameters = Parameters;
			// The cast to the interface is what selects the explicit implementation above; the
			// class has no public overload taking a request object, so a plain call without the
			// cast would not bind to it.
			C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetDataDrivenSubscriptionProperties(inValue);
			// Of the response, the caller gets back only its ServerInfoHeader.
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Starts the raw request on the channel and returns its IAsyncResult; it must be finished
		/// with the matching interface End method.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetDataDrivenSubscriptionProperties(C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginSetDataDrivenSubscriptionProperties(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the loose-argument pattern: packs the same eight values as the synchronous
		/// form and starts the call; the returned IAsyncResult must later be passed to
		/// EndSetDataDrivenSubscriptionProperties on this same client.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginSetDataDrivenSubscriptionProperties(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string DataDrivenSubscriptionID, C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.DataDrivenSubscriptionID = DataDrivenSubscriptionID;
			inValue.ExtensionSettings = ExtensionSettings;
			inValue.DataRetrievalPlan = DataRetrievalPlan;
			inValue.Description = Description;
			inValue.EventType = EventType;
			inValue.MatchData = MatchData;
			inValue.Parameters = Parameters;
			// callback and asyncState pass through untouched, so the callback receives an
			// IAsyncResult whose AsyncState is the caller's asyncState.
			return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetDataDrivenSubscriptionProperties(inValue, callback, asyncState);
		}
		
		/// <summary>
		/// Completes the channel call and returns the whole response message; a fault raised by the
		/// server surfaces here rather than in Begin.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetDataDrivenSubscriptionProperties(System.IAsyncResult result) {
			return base.Channel.EndSetDataDrivenSubscriptionProperties(result);
		}
		
		/// <summary>
		/// Finishes a call started by BeginSetDataDrivenSubscriptionProperties and reduces the
		/// response to its header.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetDataDrivenSubscriptionProperties(System.IAsyncResult result) {
			C1.Win.ImportServices.ReportingService4.SetDataDrivenSubscriptionPropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetDataDrivenSubscriptionProperties(result);
			return retVal.ServerInfoHeader;
		}

		/// <summary>
		/// Begin delegate used by InvokeAsync: it unpacks the object array built by
		/// SetDataDrivenSubscriptionPropertiesAsync and forwards to the public Begin method.
		/// </summary>
		private System.IAsyncResult OnBeginSetDataDrivenSubscriptionProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
			// Each cast relies on the array order from the Async method; swapping two entries
			// there would throw InvalidCastException here, or silently swap two string fields such
			// as EventType and MatchData.
			C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
			string DataDrivenSubscriptionID = ((string)(inValues[1]));
			C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings = ((C1.Win.ImportServices.ReportingService4.ExtensionSettings)(inValues[2]));
			C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan = ((C1.Win.ImportServices.ReportingService4.DataRetrievalPlan)(inValues[3]));
			string Description = ((string)(inValues[4]));
			string EventType = ((string)(inValues[5]));
			string MatchData = ((string)(inValues[6]));
			// inValues[7] holds Parameters; a null array is passed through as null, since a cast
			// of null succeeds.
			C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters = ((C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[])(inValues[7]));
			return this.BeginSetDataDrivenSubscriptionProperties(BatchHeader, DataDrivenSubscriptionID, ExtensionSettings, DataRetrievalPlan, Description, EventType, MatchData, Parameters, callback, asyncState);
		}
		
		/// <summary>
		/// End delegate for InvokeAsync; the returned array becomes e.Results, so the single header
		/// sits at index 0; an exception from End is caught by InvokeAsync and reported as the
		/// completion's Error instead.
		/// </summary>
		private object[] OnEndSetDataDrivenSubscriptionProperties(System.IAsyncResult result) {
			C1.Win.ImportServices.ReportingService4.ServerInfoHeader ServerInfoHeader1 = this.EndSetDataDrivenSubscriptionProperties(result);
			return new object[] {
					ServerInfoHeader1};
		}
		
		/// <summary>
		/// Completion callback posted by InvokeAsync; state is always the
		/// InvokeAsyncCompletedEventArgs that InvokeAsync built, holding results, error,
		/// cancellation flag and userState.
		/// </summary>
		private void OnSetDataDrivenSubscriptionPropertiesCompleted(object state) {
			// With no handler subscribed, the outcome, including any error, is discarded without
			// notice.
			if ((this.SetDataDrivenSubscriptionPropertiesCompleted != null)) {
				InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
				this.SetDataDrivenSubscriptionPropertiesCompleted(this, new SetDataDrivenSubscriptionPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Overload without userState; it passes null, so a handler cannot tell concurrent calls of
		/// this kind apart.
		/// </summary>
		public void SetDataDrivenSubscriptionPropertiesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string DataDrivenSubscriptionID, C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters) {
			this.SetDataDrivenSubscriptionPropertiesAsync(BatchHeader, DataDrivenSubscriptionID, ExtensionSettings, DataRetrievalPlan, Description, EventType, MatchData, Parameters, null);
		}
		
		/// <summary>
		/// Event-based entry point: results are delivered only by raising
		/// SetDataDrivenSubscriptionPropertiesCompleted, never as a return value.
		/// </summary>
		public void SetDataDrivenSubscriptionPropertiesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string DataDrivenSubscriptionID, C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan, string Description, string EventType, string MatchData, C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters, object userState) {
			if ((this.onBeginSetDataDrivenSubscriptionPropertiesDelegate == null)) {
				this.onBeginSetDataDrivenSubscriptionPropertiesDelegate = new BeginOperationDelegate(this.OnBeginSetDataDrivenSubscriptionProperties);
			}
			if ((this.onEndSetDataDrivenSubscriptionPropertiesDelegate == null)) {
				this.onEndSetDataDrivenSubscriptionPropertiesDelegate = new EndOperationDelegate(this.OnEndSetDataDrivenSubscriptionProperties);
			}
			if ((this.onSetDataDrivenSubscriptionPropertiesCompletedDelegate == null)) {
				this.onSetDataDrivenSubscriptionPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetDataDrivenSubscriptionPropertiesCompleted);
			}
			// The order here must match the indices read in
			// OnBeginSetDataDrivenSubscriptionProperties: for example DataDrivenSubscriptionID
			// goes at index 1 and is read back as inValues[1].
			InvokeAsync(this.onBeginSetDataDrivenSubscriptionPropertiesDelegate, new object[] {
						BatchHeader,
						DataDrivenSubscriptionID,
						ExtensionSettings,
						DataRetrievalPlan,
						Description,
						EventType,
						MatchData,
						Parameters}, this.onEndSetDataDrivenSubscriptionPropertiesDelegate, this.onSetDataDrivenSubscriptionPropertiesCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the raw get-subscription-properties request over the channel and returns the full
		/// response message.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetSubscriptionProperties(C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesRequest request) {
			return base.Channel.GetSubscriptionProperties(request);
		}
		
		/// <summary>
		/// Synchronous read: sends only the ID and spreads the response over eight out parameters
		/// plus the returned header.
		/// </summary>
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetSubscriptionProperties(string SubscriptionID, out string Owner, out C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, out string Description, out C1.Win.ImportServices.ReportingService4.ActiveState Active, out string Status, out string EventType, out string MatchData, out C1.Win.ImportServices.ReportingService4.ParameterValue[] Parameters) {
			C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesRequest();
			inValue.SubscriptionID = SubscriptionID;
			C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetSubscriptionProperties(inValue);
			// Every out parameter is taken straight from the response, so any member the reply
			// leaves unset arrives here as that member's default, such as null for a string.
			Owner = retVal.Owner;
			ExtensionSettings = retVal.ExtensionSettings;
			Description = retVal.Description;
			Active = retVal.Active;
			Status = retVal.Status;
			EventType = retVal.EventType;
			MatchData = retVal.MatchData;
			Parameters = retVal.Parameters;
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetSubscriptionProperties(C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginGetSubscriptionProperties(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half for the read: only SubscriptionID goes into the request; the values come back
		/// through EndGetSubscriptionProperties.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginGetSubscriptionProperties(string SubscriptionID, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesRequest();
			inValue.SubscriptionID = SubscriptionID;
			return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetSubscriptionProperties(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetSubscriptionProperties(System.IAsyncResult result) {
			return base.Channel.EndGetSubscriptionProperties(result);
		}
		
		/// <summary>
		/// Finishes a read started by BeginGetSubscriptionProperties and copies the same eight
		/// response members to out parameters, in the same way as the synchronous form.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetSubscriptionProperties(System.IAsyncResult result, out string Owner, out C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, out string Description, out C1.Win.ImportServices.ReportingService4.ActiveState Active, out string Status, out string EventType, out string MatchData, out C1.Win.ImportServices.ReportingService4.ParameterValue[] Parameters) {
			C1.Win.ImportServices.ReportingService4.GetSubscriptionPropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetSubscriptionProperties(result);
			Owner = retVal.Owner;
			ExtensionSettings = retVal.ExtensionSettings;
			Description = retVal.Description;
			Active = retVal.Active;
			Status = retVal.Status;
			EventType = retVal.EventType;
			MatchData = retVal.MatchData;
			Parameters = retVal.Parameters;
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// The read's argument array holds a single entry, the ID at index 0.
		/// </summary>
		private System.IAsyncResult OnBeginGetSubscriptionProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
			string SubscriptionID = ((string)(inValues[0]));
			return this.BeginGetSubscriptionProperties(SubscriptionID, callback, asyncState);
		}
		
		/// <summary>
		/// Turns the read's out parameters into the positional e.Results array for the completed
		/// event.
		/// </summary>
		private object[] OnEndGetSubscriptionProperties(System.IAsyncResult result) {
			// GetDefaultValueForInitialization yields default(T); these starting values are
			// replaced by the out arguments, and if End throws, the exception leaves this method
			// and InvokeAsync reports it as the Error.
			string Owner = this.GetDefaultValueForInitialization<string>();
			C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ExtensionSettings>();
			string Description = this.GetDefaultValueForInitialization<string>();
			C1.Win.ImportServices.ReportingService4.ActiveState Active = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ActiveState>();
			string Status = this.GetDefaultValueForInitialization<string>();
			string EventType = this.GetDefaultValueForInitialization<string>();
			string MatchData = this.GetDefaultValueForInitialization<string>();
			C1.Win.ImportServices.ReportingService4.ParameterValue[] Parameters = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ParameterValue[]>();
			C1.Win.ImportServices.ReportingService4.ServerInfoHeader ServerInfoHeader1 = this.EndGetSubscriptionProperties(result, out Owner, out ExtensionSettings, out Description, out Active, out Status, out EventType, out MatchData, out Parameters);
			// Result positions: Owner at 0, ExtensionSettings 1, Description 2, Active 3, Status
			// 4, EventType 5, MatchData 6, Parameters 7 and the header last at 8; reordering this
			// array changes what each position in e.Results holds.
			return new object[] {
					Owner,
					ExtensionSettings,
					Description,
					Active,
					Status,
					EventType,
					MatchData,
					Parameters,
					ServerInfoHeader1};
		}
		
		/// <summary>
		/// Raises GetSubscriptionPropertiesCompleted with the positional results; with no handler
		/// attached the read result is dropped.
		/// </summary>
		private void OnGetSubscriptionPropertiesCompleted(object state) {
			if ((this.GetSubscriptionPropertiesCompleted != null)) {
				InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
				this.GetSubscriptionPropertiesCompleted(this, new GetSubscriptionPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Convenience overload that starts the read with a null userState.
		/// </summary>
		public void GetSubscriptionPropertiesAsync(string SubscriptionID) {
			this.GetSubscriptionPropertiesAsync(SubscriptionID, null);
		}
		
		/// <summary>
		/// Starts the read and returns at once; the three delegates are created on the first call
		/// and reused afterwards.
		/// </summary>
		public void GetSubscriptionPropertiesAsync(string SubscriptionID, object userState) {
			if ((this.onBeginGetSubscriptionPropertiesDelegate == null)) {
				this.onBeginGetSubscriptionPropertiesDelegate = new BeginOperationDelegate(this.OnBeginGetSubscriptionProperties);
			}
			if ((this.onEndGetSubscriptionPropertiesDelegate == null)) {
				this.onEndGetSubscriptionPropertiesDelegate = new EndOperationDelegate(this.OnEndGetSubscriptionProperties);
			}
			if ((this.onGetSubscriptionPropertiesCompletedDelegate == null)) {
				this.onGetSubscriptionPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetSubscriptionPropertiesCompleted);
			}
			// The ID is wrapped in a one-element array, matching the single index read by
			// OnBeginGetSubscriptionProperties.
			InvokeAsync(this.onBeginGetSubscriptionPropertiesDelegate, new object[] {
						SubscriptionID}, this.onEndGetSubscriptionPropertiesDelegate, this.onGetSubscriptionPropertiesCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the raw request for a data-driven subscription's properties over the channel.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetDataDrivenSubscriptionProperties(C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesRequest request) {
			return base.Channel.GetDataDrivenSubscriptionProperties(request);
		}
		
		/// <summary>
		/// Synchronous read of a data-driven subscription; like the plain read, it adds
		/// DataRetrievalPlan, and its Parameters array holds ParameterValueOrFieldReference items
		/// rather than ParameterValue.
		/// </summary>
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetDataDrivenSubscriptionProperties(string DataDrivenSubscriptionID, out string Owner, out C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, out C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan, out string Description, out C1.Win.ImportServices.ReportingService4.ActiveState Active, out string Status, out string EventType, out string MatchData, out C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters) {
			C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesRequest();
			inValue.DataDrivenSubscriptionID = DataDrivenSubscriptionID;
			C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetDataDrivenSubscriptionProperties(inValue);
			Owner = retVal.Owner;
			ExtensionSettings = retVal.ExtensionSettings;
			// DataRetrievalPlan is the extra member this read carries compared with
			// GetSubscriptionProperties.
			DataRetrievalPlan = retVal.DataRetrievalPlan;
			Description = retVal.Description;
			Active = retVal.Active;
			Status = retVal.Status;
			EventType = retVal.EventType;
			MatchData = retVal.MatchData;
			Parameters = retVal.Parameters;
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetDataDrivenSubscriptionProperties(C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginGetDataDrivenSubscriptionProperties(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half for the data-driven read; only the ID is sent.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginGetDataDrivenSubscriptionProperties(string DataDrivenSubscriptionID, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesRequest();
			inValue.DataDrivenSubscriptionID = DataDrivenSubscriptionID;
			return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetDataDrivenSubscriptionProperties(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetDataDrivenSubscriptionProperties(System.IAsyncResult result) {
			return base.Channel.EndGetDataDrivenSubscriptionProperties(result);
		}
		
		/// <summary>
		/// Finishes a data-driven read and copies the nine response members to out parameters.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetDataDrivenSubscriptionProperties(System.IAsyncResult result, out string Owner, out C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings, out C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan, out string Description, out C1.Win.ImportServices.ReportingService4.ActiveState Active, out string Status, out string EventType, out string MatchData, out C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters) {
			C1.Win.ImportServices.ReportingService4.GetDataDrivenSubscriptionPropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetDataDrivenSubscriptionProperties(result);
			Owner = retVal.Owner;
			ExtensionSettings = retVal.ExtensionSettings;
			DataRetrievalPlan = retVal.DataRetrievalPlan;
			Description = retVal.Description;
			Active = retVal.Active;
			Status = retVal.Status;
			EventType = retVal.EventType;
			MatchData = retVal.MatchData;
			Parameters = retVal.Parameters;
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Unpacks the one-element array built by GetDataDrivenSubscriptionPropertiesAsync.
		/// </summary>
		private System.IAsyncResult OnBeginGetDataDrivenSubscriptionProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
			string DataDrivenSubscriptionID = ((string)(inValues[0]));
			return this.BeginGetDataDrivenSubscriptionProperties(DataDrivenSubscriptionID, callback, asyncState);
		}
		
		/// <summary>
		/// Builds e.Results for the data-driven read; the extra DataRetrievalPlan shifts every
		/// later value up by one compared with the plain read.
		/// </summary>
		private object[] OnEndGetDataDrivenSubscriptionProperties(System.IAsyncResult result) {
			string Owner = this.GetDefaultValueForInitialization<string>();
			C1.Win.ImportServices.ReportingService4.ExtensionSettings ExtensionSettings = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ExtensionSettings>();
			C1.Win.ImportServices.ReportingService4.DataRetrievalPlan DataRetrievalPlan = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.DataRetrievalPlan>();
			string Description = this.GetDefaultValueForInitialization<string>();
			C1.Win.ImportServices.ReportingService4.ActiveState Active = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ActiveState>();
			string Status = this.GetDefaultValueForInitialization<string>();
			string EventType = this.GetDefaultValueForInitialization<string>();
			string MatchData = this.GetDefaultValueForInitialization<string>();
			C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[] Parameters = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.ParameterValueOrFieldReference[]>();
			C1.Win.ImportServices.ReportingService4.ServerInfoHeader ServerInfoHeader1 = this.EndGetDataDrivenSubscriptionProperties(result, out Owner, out ExtensionSettings, out DataRetrievalPlan, out Description, out Active, out Status, out EventType, out MatchData, out Parameters);
			// Result positions: Owner 0, ExtensionSettings 1, DataRetrievalPlan 2, Description 3,
			// Active 4, Status 5, EventType 6, MatchData 7, Parameters 8, header 9.
			return new object[] {
					Owner,
					ExtensionSettings,
					DataRetrievalPlan,
					Description,
					Active,
					Status,
					EventType,
					MatchData,
					Parameters,
					ServerInfoHeader1};
		}
		
		/// <summary>
		/// Raises GetDataDrivenSubscriptionPropertiesCompleted only when a handler is attached.
		/// </summary>
		private void OnGetDataDrivenSubscriptionPropertiesCompleted(object state) {
			if ((this.GetDataDrivenSubscriptionPropertiesCompleted != null)) {
				InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
				this.GetDataDrivenSubscriptionPropertiesCompleted(this, new GetDataDrivenSubscriptionPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Starts the data-driven read with a null userState.
		/// </summary>
		public void GetDataDrivenSubscriptionPropertiesAsync(string DataDrivenSubscriptionID) {
			this.GetDataDrivenSubscriptionPropertiesAsync(DataDrivenSubscriptionID, null);
		}
		
		/// <summary>
		/// Event-based data-driven read; the delegate fields are filled on first use.
		/// </summary>
		public void GetDataDrivenSubscriptionPropertiesAsync(string DataDrivenSubscriptionID, object userState) {
			if ((this.onBeginGetDataDrivenSubscriptionPropertiesDelegate == null)) {
				this.onBeginGetDataDrivenSubscriptionPropertiesDelegate = new BeginOperationDelegate(this.OnBeginGetDataDrivenSubscriptionProperties);
			}
			if ((this.onEndGetDataDrivenSubscriptionPropertiesDelegate == null)) {
				this.onEndGetDataDrivenSubscriptionPropertiesDelegate = new EndOperationDelegate(this.OnEndGetDataDrivenSubscriptionProperties);
			}
			if ((this.onGetDataDrivenSubscriptionPropertiesCompletedDelegate == null)) {
				this.onGetDataDrivenSubscriptionPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetDataDrivenSubscriptionPropertiesCompleted);
			}
			InvokeAsync(this.onBeginGetDataDrivenSubscriptionPropertiesDelegate, new object[] {
						DataDrivenSubscriptionID}, this.onEndGetDataDrivenSubscriptionPropertiesDelegate, this.onGetDataDrivenSubscriptionPropertiesCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the raw delete request over the channel.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.DeleteSubscriptionResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.DeleteSubscription(C1.Win.ImportServices.ReportingService4.DeleteSubscriptionRequest request) {
			return base.Channel.DeleteSubscription(request);
		}
		
		/// <summary>
		/// Synchronous delete; the caller gets back only the server header, and a failure surfaces
		/// as an exception from the channel call.
		/// </summary>
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader DeleteSubscription(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string SubscriptionID) {
			C1.Win.ImportServices.ReportingService4.DeleteSubscriptionRequest inValue = new C1.Win.ImportServices.ReportingService4.DeleteSubscriptionRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.SubscriptionID = SubscriptionID;
			C1.Win.ImportServices.ReportingService4.DeleteSubscriptionResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).DeleteSubscription(inValue);
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginDeleteSubscription(C1.Win.ImportServices.ReportingService4.DeleteSubscriptionRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginDeleteSubscription(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of the delete; finish it with EndDeleteSubscription on the same client.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginDeleteSubscription(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string SubscriptionID, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.DeleteSubscriptionRequest inValue = new C1.Win.ImportServices.ReportingService4.DeleteSubscriptionRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.SubscriptionID = SubscriptionID;
			return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginDeleteSubscription(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.DeleteSubscriptionResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndDeleteSubscription(System.IAsyncResult result) {
			return base.Channel.EndDeleteSubscription(result);
		}
		
		/// <summary>
		/// Finishes a delete and returns only the header.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndDeleteSubscription(System.IAsyncResult result) {
			C1.Win.ImportServices.ReportingService4.DeleteSubscriptionResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndDeleteSubscription(result);
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// The delete's array holds BatchHeader at index 0 and SubscriptionID at index 1.
		/// </summary>
		private System.IAsyncResult OnBeginDeleteSubscription(object[] inValues, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
			string SubscriptionID = ((string)(inValues[1]));
			return this.BeginDeleteSubscription(BatchHeader, SubscriptionID, callback, asyncState);
		}
		
		/// <summary>
		/// The delete's e.Results holds just the header, at index 0.
		/// </summary>
		private object[] OnEndDeleteSubscription(System.IAsyncResult result) {
			C1.Win.ImportServices.ReportingService4.ServerInfoHeader ServerInfoHeader1 = this.EndDeleteSubscription(result);
			return new object[] {
					ServerInfoHeader1};
		}
		
		/// <summary>
		/// Raises DeleteSubscriptionCompleted, whose arguments carry the posted error and
		/// cancellation state alongside the results.
		/// </summary>
		private void OnDeleteSubscriptionCompleted(object state) {
			if ((this.DeleteSubscriptionCompleted != null)) {
				InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
				this.DeleteSubscriptionCompleted(this, new DeleteSubscriptionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Starts the delete with a null userState.
		/// </summary>
		public void DeleteSubscriptionAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string SubscriptionID) {
			this.DeleteSubscriptionAsync(BatchHeader, SubscriptionID, null);
		}
		
		/// <summary>
		/// Event-based delete; completion is reported only through DeleteSubscriptionCompleted.
		/// </summary>
		public void DeleteSubscriptionAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string SubscriptionID, object userState) {
			if ((this.onBeginDeleteSubscriptionDelegate == null)) {
				this.onBeginDeleteSubscriptionDelegate = new BeginOperationDelegate(this.OnBeginDeleteSubscription);
			}
			if ((this.onEndDeleteSubscriptionDelegate == null)) {
				this.onEndDeleteSubscriptionDelegate = new EndOperationDelegate(this.OnEndDeleteSubscription);
			}
			if ((this.onDeleteSubscriptionCompletedDelegate == null)) {
				this.onDeleteSubscriptionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnDeleteSubscriptionCompleted);
			}
			// This order must match OnBeginDeleteSubscription: BatchHeader first, then
			// SubscriptionID.
			InvokeAsync(this.onBeginDeleteSubscriptionDelegate, new object[] {
						BatchHeader,
						SubscriptionID}, this.onEndDeleteSubscriptionDelegate, this.onDeleteSubscriptionCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the raw prepare-query request over the channel.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.PrepareQueryResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.PrepareQuery(C1.Win.ImportServices.ReportingService4.PrepareQueryRequest request) {
			return base.Channel.PrepareQuery(request);
		}
		
		/// <summary>
		/// Synchronous query preparation: sends the data source and data set definition and returns
		/// the prepared settings, a Changed flag and the parameter names through out parameters.
		/// </summary>
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader PrepareQuery(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.DataSource DataSource, C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSet, out C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSettings, out bool Changed, out string[] ParameterNames) {
			C1.Win.ImportServices.ReportingService4.PrepareQueryRequest inValue = new C1.Win.ImportServices.ReportingService4.PrepareQueryRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.DataSource = DataSource;
			inValue.DataSet = DataSet;
			C1.Win.ImportServices.ReportingService4.PrepareQueryResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).PrepareQuery(inValue);
			DataSettings = retVal.DataSettings;
			// Changed is a bool, so when the reply leaves it unset the caller sees false.
			Changed = retVal.Changed;
			ParameterNames = retVal.ParameterNames;
			return retVal.ServerInfoHeader;
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginPrepareQuery(C1.Win.ImportServices.ReportingService4.PrepareQueryRequest request, System.AsyncCallback callback, object asyncState) {
			return base.Channel.BeginPrepareQuery(request, callback, asyncState);
		}
		
		/// <summary>
		/// Begin half of query preparation; only the three inputs go into the request.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public System.IAsyncResult BeginPrepareQuery(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.DataSource DataSource, C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSet, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.PrepareQueryRequest inValue = new C1.Win.ImportServices.ReportingService4.PrepareQueryRequest();
			inValue.BatchHeader = BatchHeader;
			inValue.DataSource = DataSource;
			inValue.DataSet = DataSet;
			return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginPrepareQuery(inValue, callback, asyncState);
		}
		
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.PrepareQueryResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndPrepareQuery(System.IAsyncResult result) {
			return base.Channel.EndPrepareQuery(result);
		}
		
		/// <summary>
		/// Finishes query preparation and copies the three response members to out parameters.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndPrepareQuery(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSettings, out bool Changed, out string[] ParameterNames) {
			C1.Win.ImportServices.ReportingService4.PrepareQueryResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndPrepareQuery(result);
			DataSettings = retVal.DataSettings;
			Changed = retVal.Changed;
			ParameterNames = retVal.ParameterNames;
			return retVal.ServerInfoHeader;
		}
		
		/// <summary>
		/// Unpacks BatchHeader, DataSource and DataSet from indices 0, 1 and 2.
		/// </summary>
		private System.IAsyncResult OnBeginPrepareQuery(object[] inValues, System.AsyncCallback callback, object asyncState) {
			C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
			C1.Win.ImportServices.ReportingService4.DataSource DataSource = ((C1.Win.ImportServices.ReportingService4.DataSource)(inValues[1]));
			C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSet = ((C1.Win.ImportServices.ReportingService4.DataSetDefinition)(inValues[2]));
			return this.BeginPrepareQuery(BatchHeader, DataSource, DataSet, callback, asyncState);
		}
		
		/// <summary>
		/// Builds e.Results for query preparation from the out values of EndPrepareQuery.
		/// </summary>
		private object[] OnEndPrepareQuery(System.IAsyncResult result) {
			C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSettings = this.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.DataSetDefinition>();
			// default(bool) is false; the out argument replaces it before the array is built.
			bool Changed = this.GetDefaultValueForInitialization<bool>();
			string[] ParameterNames = this.GetDefaultValueForInitialization<string[]>();
			C1.Win.ImportServices.ReportingService4.ServerInfoHeader ServerInfoHeader1 = this.EndPrepareQuery(result, out DataSettings, out Changed, out ParameterNames);
			// Result positions: DataSettings 0, Changed 1 (boxed bool), ParameterNames 2, header
			// 3.
			return new object[] {
					DataSettings,
					Changed,
					ParameterNames,
					ServerInfoHeader1};
		}
		
		/// <summary>
		/// Raises PrepareQueryCompleted with the positional results when a handler is attached.
		/// </summary>
		private void OnPrepareQueryCompleted(object state) {
			if ((this.PrepareQueryCompleted != null)) {
				InvokeAsyncCompletedEventArgs e = ((InvokeAsyncCompletedEventArgs)(state));
				this.PrepareQueryCompleted(this, new PrepareQueryCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
			}
		}
		
		/// <summary>
		/// Starts query preparation with a null userState.
		/// </summary>
		public void PrepareQueryAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.DataSource DataSource, C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSet) {
			this.PrepareQueryAsync(BatchHeader, DataSource, DataSet, null);
		}
		
		/// <summary>
		/// Event-based query preparation; the three delegates are cached after the first call.
		/// </summary>
		public void PrepareQueryAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.DataSource DataSource, C1.Win.ImportServices.ReportingService4.DataSetDefinition DataSet, object userState) {
			if ((this.onBeginPrepareQueryDelegate == null)) {
				this.onBeginPrepareQueryDelegate = new BeginOperationDelegate(this.OnBeginPrepareQuery);
			}
			if ((this.onEndPrepareQueryDelegate == null)) {
				this.onEndPrepareQueryDelegate = new EndOperationDelegate(this.OnEndPrepareQuery);
			}
			if ((this.onPrepareQueryCompletedDelegate == null)) {
				this.onPrepareQueryCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnPrepareQueryCompleted);
			}
			// Order here must match OnBeginPrepareQuery: BatchHeader, DataSource, then DataSet.
			InvokeAsync(this.onBeginPrepareQueryDelegate, new object[] {
						BatchHeader,
						DataSource,
						DataSet}, this.onEndPrepareQueryDelegate, this.onPrepareQueryCompletedDelegate, userState);
		}
		
		/// <summary>
		/// Sends the raw extension-settings request over the channel and returns the full response;
		/// like the other explicit members, it is reached only through the interface.
		/// </summary>
		[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
		C1.Win.ImportServices.ReportingService4.GetExtensionSettingsResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetExtensionSettings(C1.Win.ImportServices.ReportingService4.GetExtensionSettingsRequest request) {
			return base.Channel.GetExtensionSettings(request);
		}
	}
}
