/*
 * Wraps eight report server SOAP operations on top of the WCF channel that ClientBase exposes:
 * SetSystemProperties, DeleteItem, MoveItem, ListChildren, ListDependentItems, GetProperties,
 * SetProperties and GetItemType. For each operation, an explicit interface member forwards a
 * request message to base.Channel. Public overloads take loose parameters, pack them into that
 * request message, call the interface member through a cast of this, and unpack the response into
 * a returned ServerInfoHeader plus any out values. Begin/End pairs do the same in the IAsyncResult
 * pattern. The ...Async methods give ClientBase.InvokeAsync a parameter array and three lazily
 * created delegates: OnBegin unpacks the array and starts Begin, OnEnd calls End and packs the
 * results into an object array, and OnCompleted raises the operation's Completed event. Array
 * positions are the only link between these steps, so packing and unpacking must agree.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        /// <summary>
        /// This is an explicit interface implementation, so it is reachable only through a
        /// ReportingService2005Soap reference, which is why the public overload below casts this.
        /// The request goes straight to the channel, so the SOAP exchange and any failure of it
        /// happen inside this call. The Advanced flag only hides the member from the default
        /// IntelliSense list.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.SetSystemPropertiesResponse ReportingService4.ReportingService2005Soap.SetSystemProperties(ReportingService4.SetSystemPropertiesRequest request) {
            return base.Channel.SetSystemProperties(request);
        }
        /// <summary>
        /// This is the blocking form of the call. Properties goes into the request unchanged, with
        /// no null or empty check here, and the caller gets back only the response's
        /// ServerInfoHeader.
        /// </summary>
        public ReportingService4.ServerInfoHeader SetSystemProperties(ReportingService4.Property[] Properties) {
            ReportingService4.SetSystemPropertiesRequest inValue = new ReportingService4.SetSystemPropertiesRequest();
            inValue.Properties = Properties;
            // The cast is required because the request-message overload is an explicit interface
            // member; without it there is no member by that signature on the class to call.
            ReportingService4.SetSystemPropertiesResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).SetSystemProperties(inValue);
            // The response object is dropped after this, so the header is the only result this
            // overload exposes.
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Starts the channel's asynchronous call with callback and asyncState passed through
        /// untouched. The returned IAsyncResult must later go to EndSetSystemProperties on this
        /// same client.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginSetSystemProperties(ReportingService4.SetSystemPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetSystemProperties(request, callback, asyncState);
        }
        /// <summary>
        /// Builds the same request as the blocking overload but returns at once. The caller owns
        /// the IAsyncResult and must hand it to EndSetSystemProperties to receive the header, or
        /// the exception if the call failed.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetSystemProperties(ReportingService4.Property[] Properties, System.AsyncCallback callback, object asyncState) {
            ReportingService4.SetSystemPropertiesRequest inValue = new ReportingService4.SetSystemPropertiesRequest();
            inValue.Properties = Properties;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginSetSystemProperties(inValue, callback, asyncState);
        }
        /// <summary>
        /// Finishes the channel call for the IAsyncResult from the matching Begin member and
        /// returns the raw response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.SetSystemPropertiesResponse ReportingService4.ReportingService2005Soap.EndSetSystemProperties(System.IAsyncResult result) {
            return base.Channel.EndSetSystemProperties(result);
        }
        /// <summary>
        /// Completes a call begun by BeginSetSystemProperties and reduces the response to its
        /// ServerInfoHeader, matching what the blocking overload returns.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndSetSystemProperties(System.IAsyncResult result) {
            ReportingService4.SetSystemPropertiesResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndSetSystemProperties(result);
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Begin step given to InvokeAsync. inValues is the array SetSystemPropertiesAsync built,
        /// so slot 0 must hold a Property[]; a null there casts without error and is sent as is.
        /// </summary>
        private System.IAsyncResult OnBeginSetSystemProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            ReportingService4.Property[] Properties = ((ReportingService4.Property[])(inValues[0]));
            return this.BeginSetSystemProperties(Properties, callback, asyncState);
        }
        /// <summary>
        /// End step given to InvokeAsync. The one-element array it returns becomes Results of the
        /// completed-event args, with the header at index 0.
        /// </summary>
        private object[] OnEndSetSystemProperties(System.IAsyncResult result) {
            ReportingService4.ServerInfoHeader retVal = this.EndSetSystemProperties(result);
            return new object[] {
                    retVal};
        }
        /// <summary>
        /// InvokeAsync receives this method as a SendOrPostCallback and posts it to the
        /// synchronization context captured when the call started, so in a WinForms app the
        /// handlers run on the UI thread.
        /// </summary>
        private void OnSetSystemPropertiesCompleted(object state) {
            // With no subscriber, the outcome of the call, including any error, is discarded
            // without notice.
            if ((this.SetSystemPropertiesCompleted != null)) {
                // The state object posted by InvokeAsync is its InvokeAsyncCompletedEventArgs,
                // which carries the packed results and the outcome.
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                // Error, Cancelled and the caller's userState travel with the results, so a
                // handler can tell failed calls apart and match overlapping calls to their origin.
                this.SetSystemPropertiesCompleted(this, new ReportingService4.SetSystemPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Passes a null userState, so a handler cannot tell two overlapping calls of this
        /// operation apart by UserState.
        /// </summary>
        public void SetSystemPropertiesAsync(ReportingService4.Property[] Properties) {
            this.SetSystemPropertiesAsync(Properties, null);
        }
        /// <summary>
        /// Event-based form: it returns immediately, and the outcome is reported only through
        /// SetSystemPropertiesCompleted.
        /// </summary>
        public void SetSystemPropertiesAsync(ReportingService4.Property[] Properties, object userState) {
            // The three delegates are built on first use and kept in fields, so later calls reuse
            // the same instances instead of allocating new ones.
            if ((this.onBeginSetSystemPropertiesDelegate == null)) {
                this.onBeginSetSystemPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetSystemProperties);
            }
            if ((this.onEndSetSystemPropertiesDelegate == null)) {
                this.onEndSetSystemPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetSystemProperties);
            }
            if ((this.onSetSystemPropertiesCompletedDelegate == null)) {
                this.onSetSystemPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetSystemPropertiesCompleted);
            }
            // Properties is placed alone at index 0, which is where OnBeginSetSystemProperties
            // reads it. userState comes back unchanged as UserState on the event args.
            base.InvokeAsync(this.onBeginSetSystemPropertiesDelegate, new object[] {
                        Properties}, this.onEndSetSystemPropertiesDelegate, this.onSetSystemPropertiesCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the delete request message to the channel; the public DeleteItem overload
        /// reaches it through a cast of this.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.DeleteItemResponse ReportingService4.ReportingService2005Soap.DeleteItem(ReportingService4.DeleteItemRequest request) {
            return base.Channel.DeleteItem(request);
        }
        /// <summary>
        /// Packs BatchHeader and the Item path into the request with no checks here. Nothing about
        /// the deleted item comes back except the ServerInfoHeader.
        /// </summary>
        public ReportingService4.ServerInfoHeader DeleteItem(ReportingService4.BatchHeader BatchHeader, string Item) {
            ReportingService4.DeleteItemRequest inValue = new ReportingService4.DeleteItemRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            // Blocks until the server answers or the channel throws, so a failed delete surfaces
            // as an exception, not as a return value.
            ReportingService4.DeleteItemResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).DeleteItem(inValue);
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Starts the channel's asynchronous delete; the IAsyncResult it returns is what
        /// EndDeleteItem expects.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginDeleteItem(ReportingService4.DeleteItemRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginDeleteItem(request, callback, asyncState);
        }
        /// <summary>
        /// Builds the same two-field request as DeleteItem and starts it without waiting. Callback
        /// and asyncState pass through to the channel as given.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginDeleteItem(ReportingService4.BatchHeader BatchHeader, string Item, System.AsyncCallback callback, object asyncState) {
            ReportingService4.DeleteItemRequest inValue = new ReportingService4.DeleteItemRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginDeleteItem(inValue, callback, asyncState);
        }
        /// <summary>
        /// Completes the channel call for an IAsyncResult produced by the matching Begin member.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.DeleteItemResponse ReportingService4.ReportingService2005Soap.EndDeleteItem(System.IAsyncResult result) {
            return base.Channel.EndDeleteItem(result);
        }
        /// <summary>
        /// Reduces the delete response to its ServerInfoHeader; this is also where an error from
        /// the asynchronous call reaches the caller.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndDeleteItem(System.IAsyncResult result) {
            ReportingService4.DeleteItemResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndDeleteItem(result);
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Unpacks in the order DeleteItemAsync packed: slot 0 is the BatchHeader and slot 1 is the
        /// Item string. Swapping the order in either place makes a cast here fail.
        /// </summary>
        private System.IAsyncResult OnBeginDeleteItem(object[] inValues, System.AsyncCallback callback, object asyncState) {
            ReportingService4.BatchHeader BatchHeader = ((ReportingService4.BatchHeader)(inValues[0]));
            string Item = ((string)(inValues[1]));
            return this.BeginDeleteItem(BatchHeader, Item, callback, asyncState);
        }
        /// <summary>
        /// The header is the only result, so the Results array handed to
        /// DeleteItemCompletedEventArgs has one element.
        /// </summary>
        private object[] OnEndDeleteItem(System.IAsyncResult result) {
            ReportingService4.ServerInfoHeader retVal = this.EndDeleteItem(result);
            return new object[] {
                    retVal};
        }
        /// <summary>
        /// Posted back by InvokeAsync when the delete finishes; it copies the outcome into
        /// DeleteItemCompletedEventArgs and fires only if someone subscribed.
        /// </summary>
        private void OnDeleteItemCompleted(object state) {
            if ((this.DeleteItemCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.DeleteItemCompleted(this, new ReportingService4.DeleteItemCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Supplies a null userState to the full overload.
        /// </summary>
        public void DeleteItemAsync(ReportingService4.BatchHeader BatchHeader, string Item) {
            this.DeleteItemAsync(BatchHeader, Item, null);
        }
        /// <summary>
        /// Lazily creates the begin, end and completion delegates for DeleteItem, then starts the
        /// call through InvokeAsync without blocking.
        /// </summary>
        public void DeleteItemAsync(ReportingService4.BatchHeader BatchHeader, string Item, object userState) {
            if ((this.onBeginDeleteItemDelegate == null)) {
                this.onBeginDeleteItemDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginDeleteItem);
            }
            if ((this.onEndDeleteItemDelegate == null)) {
                this.onEndDeleteItemDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndDeleteItem);
            }
            if ((this.onDeleteItemCompletedDelegate == null)) {
                this.onDeleteItemCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnDeleteItemCompleted);
            }
            // Example: DeleteItemAsync(null, "/Sales/Q1", 7) packs {null, "/Sales/Q1"},
            // OnBeginDeleteItem casts both back, and DeleteItemCompleted later reports UserState
            // 7.
            base.InvokeAsync(this.onBeginDeleteItemDelegate, new object[] {
                        BatchHeader,
                        Item}, this.onEndDeleteItemDelegate, this.onDeleteItemCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the move request message to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.MoveItemResponse ReportingService4.ReportingService2005Soap.MoveItem(ReportingService4.MoveItemRequest request) {
            return base.Channel.MoveItem(request);
        }
        /// <summary>
        /// Copies BatchHeader, the source Item and the Target path into the request without checks,
        /// and returns only the response header.
        /// </summary>
        public ReportingService4.ServerInfoHeader MoveItem(ReportingService4.BatchHeader BatchHeader, string Item, string Target) {
            ReportingService4.MoveItemRequest inValue = new ReportingService4.MoveItemRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.Target = Target;
            // The cast routes through the explicit interface member, which in turn calls the
            // channel.
            ReportingService4.MoveItemResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).MoveItem(inValue);
            return retVal.ServerInfoHeader;
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginMoveItem(ReportingService4.MoveItemRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginMoveItem(request, callback, asyncState);
        }
        /// <summary>
        /// Asynchronous start of the same three-field request. The moved item's result is collected
        /// later by EndMoveItem.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginMoveItem(ReportingService4.BatchHeader BatchHeader, string Item, string Target, System.AsyncCallback callback, object asyncState) {
            ReportingService4.MoveItemRequest inValue = new ReportingService4.MoveItemRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.Target = Target;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginMoveItem(inValue, callback, asyncState);
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.MoveItemResponse ReportingService4.ReportingService2005Soap.EndMoveItem(System.IAsyncResult result) {
            return base.Channel.EndMoveItem(result);
        }
        /// <summary>
        /// Completes BeginMoveItem and exposes only the ServerInfoHeader of the response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndMoveItem(System.IAsyncResult result) {
            ReportingService4.MoveItemResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndMoveItem(result);
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// There are three slots here: 0 is BatchHeader, 1 is Item and 2 is Target. Item and Target
        /// are both strings, so swapping them in MoveItemAsync would pass every cast and would move
        /// in the wrong direction without any error.
        /// </summary>
        private System.IAsyncResult OnBeginMoveItem(object[] inValues, System.AsyncCallback callback, object asyncState) {
            ReportingService4.BatchHeader BatchHeader = ((ReportingService4.BatchHeader)(inValues[0]));
            string Item = ((string)(inValues[1]));
            string Target = ((string)(inValues[2]));
            return this.BeginMoveItem(BatchHeader, Item, Target, callback, asyncState);
        }
        /// <summary>
        /// Wraps the single header result for MoveItemCompletedEventArgs at index 0.
        /// </summary>
        private object[] OnEndMoveItem(System.IAsyncResult result) {
            ReportingService4.ServerInfoHeader retVal = this.EndMoveItem(result);
            return new object[] {
                    retVal};
        }
        /// <summary>
        /// Raised on the captured synchronization context. If MoveItemCompleted has no handlers,
        /// nothing happens.
        /// </summary>
        private void OnMoveItemCompleted(object state) {
            if ((this.MoveItemCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.MoveItemCompleted(this, new ReportingService4.MoveItemCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Supplies a null userState to the full overload.
        /// </summary>
        public void MoveItemAsync(ReportingService4.BatchHeader BatchHeader, string Item, string Target) {
            this.MoveItemAsync(BatchHeader, Item, Target, null);
        }
        /// <summary>
        /// Same lazy delegate setup as the other Async methods, but with its own fields, so each
        /// operation keeps separate delegate instances.
        /// </summary>
        public void MoveItemAsync(ReportingService4.BatchHeader BatchHeader, string Item, string Target, object userState) {
            if ((this.onBeginMoveItemDelegate == null)) {
                this.onBeginMoveItemDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginMoveItem);
            }
            if ((this.onEndMoveItemDelegate == null)) {
                this.onEndMoveItemDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndMoveItem);
            }
            if ((this.onMoveItemCompletedDelegate == null)) {
                this.onMoveItemCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnMoveItemCompleted);
            }
            // The packing order must mirror the reads in OnBeginMoveItem, slot by slot.
            base.InvokeAsync(this.onBeginMoveItemDelegate, new object[] {
                        BatchHeader,
                        Item,
                        Target}, this.onEndMoveItemDelegate, this.onMoveItemCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the list request message to the channel and returns the full response,
        /// including both the catalog items and the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.ListChildrenResponse ReportingService4.ReportingService2005Soap.ListChildren(ReportingService4.ListChildrenRequest request) {
            return base.Channel.ListChildren(request);
        }
        /// <summary>
        /// Unlike the operations above, this one returns data. The catalog items come back through
        /// the out parameter, while the return value is still the header. Recursive is sent as
        /// given, and the server decides its effect.
        /// </summary>
        public ReportingService4.ServerInfoHeader ListChildren(string Item, bool Recursive, out ReportingService4.CatalogItem[] CatalogItems) {
            ReportingService4.ListChildrenRequest inValue = new ReportingService4.ListChildrenRequest();
            inValue.Item = Item;
            inValue.Recursive = Recursive;
            ReportingService4.ListChildrenResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).ListChildren(inValue);
            // CatalogItems is assigned straight from the response without a null check, so callers
            // should be ready for whatever the response held.
            CatalogItems = retVal.CatalogItems;
            return retVal.ServerInfoHeader;
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginListChildren(ReportingService4.ListChildrenRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListChildren(request, callback, asyncState);
        }
        /// <summary>
        /// Starts the list call. The catalog items are not available until EndListChildren is
        /// called with the returned IAsyncResult.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListChildren(string Item, bool Recursive, System.AsyncCallback callback, object asyncState) {
            ReportingService4.ListChildrenRequest inValue = new ReportingService4.ListChildrenRequest();
            inValue.Item = Item;
            inValue.Recursive = Recursive;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginListChildren(inValue, callback, asyncState);
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.ListChildrenResponse ReportingService4.ReportingService2005Soap.EndListChildren(System.IAsyncResult result) {
            return base.Channel.EndListChildren(result);
        }
        /// <summary>
        /// Completes BeginListChildren and splits the response into the out array and the returned
        /// header, mirroring the blocking overload.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndListChildren(System.IAsyncResult result, out ReportingService4.CatalogItem[] CatalogItems) {
            ReportingService4.ListChildrenResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndListChildren(result);
            CatalogItems = retVal.CatalogItems;
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Begin step for ListChildrenAsync: slot 0 is the Item path and slot 1 is the Recursive
        /// flag.
        /// </summary>
        private System.IAsyncResult OnBeginListChildren(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Item = ((string)(inValues[0]));
            // This is an unboxing cast. Slot 1 must hold a boxed bool, which ListChildrenAsync
            // puts there; a null or any other boxed type in that slot would throw.
            bool Recursive = ((bool)(inValues[1]));
            return this.BeginListChildren(Item, Recursive, callback, asyncState);
        }
        /// <summary>
        /// The result order here is CatalogItems first and header second.
        /// ListChildrenCompletedEventArgs receives this array as Results, so reordering it changes
        /// what that class finds at each index.
        /// </summary>
        private object[] OnEndListChildren(System.IAsyncResult result) {
            // GetDefaultValueForInitialization returns default(T), which is null for this array.
            // It only gives the variable a definite value, because the out argument on the next
            // line overwrites it.
            ReportingService4.CatalogItem[] CatalogItems = this.GetDefaultValueForInitialization<ReportingService4.CatalogItem[]>();
            ReportingService4.ServerInfoHeader retVal = this.EndListChildren(result, out CatalogItems);
            // Both values are boxed into one array, so the catalog items and header reach the
            // event args together.
            return new object[] {
                    CatalogItems,
                    retVal};
        }
        /// <summary>
        /// Hands the two-element Results, plus Error, Cancelled and UserState, to
        /// ListChildrenCompletedEventArgs when the call finishes.
        /// </summary>
        private void OnListChildrenCompleted(object state) {
            if ((this.ListChildrenCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListChildrenCompleted(this, new ReportingService4.ListChildrenCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Supplies a null userState to the full overload.
        /// </summary>
        public void ListChildrenAsync(string Item, bool Recursive) {
            this.ListChildrenAsync(Item, Recursive, null);
        }
        /// <summary>
        /// Starts a non-blocking listing; the items arrive only through ListChildrenCompleted.
        /// </summary>
        public void ListChildrenAsync(string Item, bool Recursive, object userState) {
            if ((this.onBeginListChildrenDelegate == null)) {
                this.onBeginListChildrenDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListChildren);
            }
            if ((this.onEndListChildrenDelegate == null)) {
                this.onEndListChildrenDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListChildren);
            }
            if ((this.onListChildrenCompletedDelegate == null)) {
                this.onListChildrenCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListChildrenCompleted);
            }
            // Example: ListChildrenAsync("/", true, "root") packs {"/", true}. OnBeginListChildren
            // unpacks it and calls BeginListChildren, OnEndListChildren turns the response into
            // {items, header}, and ListChildrenCompleted fires with those Results and UserState
            // "root".
            base.InvokeAsync(this.onBeginListChildrenDelegate, new object[] {
                        Item,
                        Recursive}, this.onEndListChildrenDelegate, this.onListChildrenCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the dependent-items request to the channel and returns the full response
        /// message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.ListDependentItemsResponse ReportingService4.ReportingService2005Soap.ListDependentItems(ReportingService4.ListDependentItemsRequest request) {
            return base.Channel.ListDependentItems(request);
        }
        /// <summary>
        /// Takes only the Item path. The dependent catalog items come back through the out
        /// parameter, with the header as the return value, in the same shape as ListChildren.
        /// </summary>
        public ReportingService4.ServerInfoHeader ListDependentItems(string Item, out ReportingService4.CatalogItem[] CatalogItems) {
            ReportingService4.ListDependentItemsRequest inValue = new ReportingService4.ListDependentItemsRequest();
            inValue.Item = Item;
            ReportingService4.ListDependentItemsResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).ListDependentItems(inValue);
            // Assigned from the response as it stands, with no replacement for a missing array.
            CatalogItems = retVal.CatalogItems;
            return retVal.ServerInfoHeader;
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginListDependentItems(ReportingService4.ListDependentItemsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListDependentItems(request, callback, asyncState);
        }
        /// <summary>
        /// Starts the dependent-items query without waiting; EndListDependentItems yields the
        /// items.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListDependentItems(string Item, System.AsyncCallback callback, object asyncState) {
            ReportingService4.ListDependentItemsRequest inValue = new ReportingService4.ListDependentItemsRequest();
            inValue.Item = Item;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginListDependentItems(inValue, callback, asyncState);
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.ListDependentItemsResponse ReportingService4.ReportingService2005Soap.EndListDependentItems(System.IAsyncResult result) {
            return base.Channel.EndListDependentItems(result);
        }
        /// <summary>
        /// Completes BeginListDependentItems and splits the response into the out items and the
        /// returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndListDependentItems(System.IAsyncResult result, out ReportingService4.CatalogItem[] CatalogItems) {
            ReportingService4.ListDependentItemsResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndListDependentItems(result);
            CatalogItems = retVal.CatalogItems;
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Only one input value: slot 0 holds the Item path string.
        /// </summary>
        private System.IAsyncResult OnBeginListDependentItems(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Item = ((string)(inValues[0]));
            return this.BeginListDependentItems(Item, callback, asyncState);
        }
        /// <summary>
        /// Returns {CatalogItems, header} in the same data-first order as OnEndListChildren, which
        /// ListDependentItemsCompletedEventArgs receives as Results.
        /// </summary>
        private object[] OnEndListDependentItems(System.IAsyncResult result) {
            // The default null value only satisfies definite assignment before the out call
            // replaces it.
            ReportingService4.CatalogItem[] CatalogItems = this.GetDefaultValueForInitialization<ReportingService4.CatalogItem[]>();
            ReportingService4.ServerInfoHeader retVal = this.EndListDependentItems(result, out CatalogItems);
            return new object[] {
                    CatalogItems,
                    retVal};
        }
        /// <summary>
        /// Fires ListDependentItemsCompleted on the captured context, and only when there is a
        /// subscriber.
        /// </summary>
        private void OnListDependentItemsCompleted(object state) {
            if ((this.ListDependentItemsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListDependentItemsCompleted(this, new ReportingService4.ListDependentItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Supplies a null userState to the full overload.
        /// </summary>
        public void ListDependentItemsAsync(string Item) {
            this.ListDependentItemsAsync(Item, null);
        }
        /// <summary>
        /// Reuses the lazily created delegates for this operation on every call after the first.
        /// </summary>
        public void ListDependentItemsAsync(string Item, object userState) {
            if ((this.onBeginListDependentItemsDelegate == null)) {
                this.onBeginListDependentItemsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListDependentItems);
            }
            if ((this.onEndListDependentItemsDelegate == null)) {
                this.onEndListDependentItemsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListDependentItems);
            }
            if ((this.onListDependentItemsCompletedDelegate == null)) {
                this.onListDependentItemsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListDependentItemsCompleted);
            }
            // Item is placed alone at index 0, to be read back by OnBeginListDependentItems.
            base.InvokeAsync(this.onBeginListDependentItemsDelegate, new object[] {
                        Item}, this.onEndListDependentItemsDelegate, this.onListDependentItemsCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the property-read request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.GetPropertiesResponse ReportingService4.ReportingService2005Soap.GetProperties(ReportingService4.GetPropertiesRequest request) {
            return base.Channel.GetProperties(request);
        }
        /// <summary>
        /// Sends ItemNamespaceHeader with the Item and the list of Properties to read. The server's
        /// values come back through the out Values array, and the header is returned.
        /// </summary>
        public ReportingService4.ServerInfoHeader GetProperties(ReportingService4.ItemNamespaceHeader ItemNamespaceHeader, string Item, ReportingService4.Property[] Properties, out ReportingService4.Property[] Values) {
            ReportingService4.GetPropertiesRequest inValue = new ReportingService4.GetPropertiesRequest();
            inValue.ItemNamespaceHeader = ItemNamespaceHeader;
            inValue.Item = Item;
            inValue.Properties = Properties;
            ReportingService4.GetPropertiesResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).GetProperties(inValue);
            // Values is taken directly from the response; it is a different array from the
            // Properties argument passed in.
            Values = retVal.Values;
            return retVal.ServerInfoHeader;
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginGetProperties(ReportingService4.GetPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetProperties(request, callback, asyncState);
        }
        /// <summary>
        /// Starts the property read with the same three inputs; the values are collected later by
        /// EndGetProperties.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetProperties(ReportingService4.ItemNamespaceHeader ItemNamespaceHeader, string Item, ReportingService4.Property[] Properties, System.AsyncCallback callback, object asyncState) {
            ReportingService4.GetPropertiesRequest inValue = new ReportingService4.GetPropertiesRequest();
            inValue.ItemNamespaceHeader = ItemNamespaceHeader;
            inValue.Item = Item;
            inValue.Properties = Properties;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginGetProperties(inValue, callback, asyncState);
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.GetPropertiesResponse ReportingService4.ReportingService2005Soap.EndGetProperties(System.IAsyncResult result) {
            return base.Channel.EndGetProperties(result);
        }
        /// <summary>
        /// Completes BeginGetProperties. It fills Values from the response and returns the header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndGetProperties(System.IAsyncResult result, out ReportingService4.Property[] Values) {
            ReportingService4.GetPropertiesResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndGetProperties(result);
            Values = retVal.Values;
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// There are three slots of three different types: ItemNamespaceHeader, string and
        /// Property[]. A slip in the packing order usually shows up here as an
        /// InvalidCastException, except when the misplaced value is null, which casts to any of
        /// these reference types.
        /// </summary>
        private System.IAsyncResult OnBeginGetProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            ReportingService4.ItemNamespaceHeader ItemNamespaceHeader = ((ReportingService4.ItemNamespaceHeader)(inValues[0]));
            string Item = ((string)(inValues[1]));
            ReportingService4.Property[] Properties = ((ReportingService4.Property[])(inValues[2]));
            return this.BeginGetProperties(ItemNamespaceHeader, Item, Properties, callback, asyncState);
        }
        /// <summary>
        /// Packs Values at index 0 and the header at index 1 for GetPropertiesCompletedEventArgs.
        /// </summary>
        private object[] OnEndGetProperties(System.IAsyncResult result) {
            // default(T) for an array is null; the out argument below always replaces it.
            ReportingService4.Property[] Values = this.GetDefaultValueForInitialization<ReportingService4.Property[]>();
            ReportingService4.ServerInfoHeader retVal = this.EndGetProperties(result, out Values);
            return new object[] {
                    Values,
                    retVal};
        }
        /// <summary>
        /// Copies the outcome into GetPropertiesCompletedEventArgs and raises the event if it has
        /// subscribers.
        /// </summary>
        private void OnGetPropertiesCompleted(object state) {
            if ((this.GetPropertiesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetPropertiesCompleted(this, new ReportingService4.GetPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Supplies a null userState to the full overload.
        /// </summary>
        public void GetPropertiesAsync(ReportingService4.ItemNamespaceHeader ItemNamespaceHeader, string Item, ReportingService4.Property[] Properties) {
            this.GetPropertiesAsync(ItemNamespaceHeader, Item, Properties, null);
        }
        /// <summary>
        /// Non-blocking property read; results arrive through GetPropertiesCompleted on the
        /// captured synchronization context.
        /// </summary>
        public void GetPropertiesAsync(ReportingService4.ItemNamespaceHeader ItemNamespaceHeader, string Item, ReportingService4.Property[] Properties, object userState) {
            if ((this.onBeginGetPropertiesDelegate == null)) {
                this.onBeginGetPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetProperties);
            }
            if ((this.onEndGetPropertiesDelegate == null)) {
                this.onEndGetPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetProperties);
            }
            if ((this.onGetPropertiesCompletedDelegate == null)) {
                this.onGetPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetPropertiesCompleted);
            }
            // The slot order here, ItemNamespaceHeader, Item, Properties, must match
            // OnBeginGetProperties.
            base.InvokeAsync(this.onBeginGetPropertiesDelegate, new object[] {
                        ItemNamespaceHeader,
                        Item,
                        Properties}, this.onEndGetPropertiesDelegate, this.onGetPropertiesCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the property-write request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.SetPropertiesResponse ReportingService4.ReportingService2005Soap.SetProperties(ReportingService4.SetPropertiesRequest request) {
            return base.Channel.SetProperties(request);
        }
        /// <summary>
        /// Writes the given Properties to Item under BatchHeader. Unlike GetProperties, nothing but
        /// the header comes back.
        /// </summary>
        public ReportingService4.ServerInfoHeader SetProperties(ReportingService4.BatchHeader BatchHeader, string Item, ReportingService4.Property[] Properties) {
            ReportingService4.SetPropertiesRequest inValue = new ReportingService4.SetPropertiesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.Properties = Properties;
            ReportingService4.SetPropertiesResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).SetProperties(inValue);
            return retVal.ServerInfoHeader;
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginSetProperties(ReportingService4.SetPropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetProperties(request, callback, asyncState);
        }
        /// <summary>
        /// Starts the property write without waiting; EndSetProperties reports the header or the
        /// call's exception.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetProperties(ReportingService4.BatchHeader BatchHeader, string Item, ReportingService4.Property[] Properties, System.AsyncCallback callback, object asyncState) {
            ReportingService4.SetPropertiesRequest inValue = new ReportingService4.SetPropertiesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Item = Item;
            inValue.Properties = Properties;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginSetProperties(inValue, callback, asyncState);
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.SetPropertiesResponse ReportingService4.ReportingService2005Soap.EndSetProperties(System.IAsyncResult result) {
            return base.Channel.EndSetProperties(result);
        }
        /// <summary>
        /// Completes BeginSetProperties and returns only the ServerInfoHeader.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndSetProperties(System.IAsyncResult result) {
            ReportingService4.SetPropertiesResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndSetProperties(result);
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Slots are 0 BatchHeader, 1 Item and 2 Properties, the order SetPropertiesAsync writes
        /// them in.
        /// </summary>
        private System.IAsyncResult OnBeginSetProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            ReportingService4.BatchHeader BatchHeader = ((ReportingService4.BatchHeader)(inValues[0]));
            string Item = ((string)(inValues[1]));
            ReportingService4.Property[] Properties = ((ReportingService4.Property[])(inValues[2]));
            return this.BeginSetProperties(BatchHeader, Item, Properties, callback, asyncState);
        }
        /// <summary>
        /// A one-element Results array with the header at index 0, like the other operations that
        /// only write.
        /// </summary>
        private object[] OnEndSetProperties(System.IAsyncResult result) {
            ReportingService4.ServerInfoHeader retVal = this.EndSetProperties(result);
            return new object[] {
                    retVal};
        }
        /// <summary>
        /// Raises SetPropertiesCompleted with the header, error state and userState when someone is
        /// subscribed.
        /// </summary>
        private void OnSetPropertiesCompleted(object state) {
            if ((this.SetPropertiesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetPropertiesCompleted(this, new ReportingService4.SetPropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Supplies a null userState to the full overload.
        /// </summary>
        public void SetPropertiesAsync(ReportingService4.BatchHeader BatchHeader, string Item, ReportingService4.Property[] Properties) {
            this.SetPropertiesAsync(BatchHeader, Item, Properties, null);
        }
        /// <summary>
        /// Same lazy delegate setup and InvokeAsync flow as the other write operations, with fields
        /// kept for this operation alone.
        /// </summary>
        public void SetPropertiesAsync(ReportingService4.BatchHeader BatchHeader, string Item, ReportingService4.Property[] Properties, object userState) {
            if ((this.onBeginSetPropertiesDelegate == null)) {
                this.onBeginSetPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetProperties);
            }
            if ((this.onEndSetPropertiesDelegate == null)) {
                this.onEndSetPropertiesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetProperties);
            }
            if ((this.onSetPropertiesCompletedDelegate == null)) {
                this.onSetPropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetPropertiesCompleted);
            }
            // The packing order mirrors the reads in OnBeginSetProperties.
            base.InvokeAsync(this.onBeginSetPropertiesDelegate, new object[] {
                        BatchHeader,
                        Item,
                        Properties}, this.onEndSetPropertiesDelegate, this.onSetPropertiesCompletedDelegate, userState);
        }
        /// <summary>
        /// Forwards the type query to the channel and returns the full response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.GetItemTypeResponse ReportingService4.ReportingService2005Soap.GetItemType(ReportingService4.GetItemTypeRequest request) {
            return base.Channel.GetItemType(request);
        }
        /// <summary>
        /// Returns the item's type through the out enum and the header as the return value. Type is
        /// a value type, so it always gets some value, even if the response carried nothing
        /// meaningful.
        /// </summary>
        public ReportingService4.ServerInfoHeader GetItemType(string Item, out ReportingService4.ItemTypeEnum Type) {
            ReportingService4.GetItemTypeRequest inValue = new ReportingService4.GetItemTypeRequest();
            inValue.Item = Item;
            ReportingService4.GetItemTypeResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).GetItemType(inValue);
            // Copied from the response field as is; no mapping or range check is done here.
            Type = retVal.Type;
            return retVal.ServerInfoHeader;
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService4.ReportingService2005Soap.BeginGetItemType(ReportingService4.GetItemTypeRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetItemType(request, callback, asyncState);
        }
        /// <summary>
        /// Starts the type query; the enum value becomes available through EndGetItemType.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetItemType(string Item, System.AsyncCallback callback, object asyncState) {
            ReportingService4.GetItemTypeRequest inValue = new ReportingService4.GetItemTypeRequest();
            inValue.Item = Item;
            return ((ReportingService4.ReportingService2005Soap)(this)).BeginGetItemType(inValue, callback, asyncState);
        }
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ReportingService4.GetItemTypeResponse ReportingService4.ReportingService2005Soap.EndGetItemType(System.IAsyncResult result) {
            return base.Channel.EndGetItemType(result);
        }
        /// <summary>
        /// Completes BeginGetItemType and fills the out Type from the response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ReportingService4.ServerInfoHeader EndGetItemType(System.IAsyncResult result, out ReportingService4.ItemTypeEnum Type) {
            ReportingService4.GetItemTypeResponse retVal = ((ReportingService4.ReportingService2005Soap)(this)).EndGetItemType(result);
            Type = retVal.Type;
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Single input: slot 0 holds the Item path.
        /// </summary>
        private System.IAsyncResult OnBeginGetItemType(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Item = ((string)(inValues[0]));
            return this.BeginGetItemType(Item, callback, asyncState);
        }
        /// <summary>
        /// End step for the event-based GetItemType call; it produces {Type, header}.
        /// </summary>
        private object[] OnEndGetItemType(System.IAsyncResult result) {
            // For an enum, default(T) is the zero value. As with the array cases, the out argument
            // below replaces it, and it exists only for definite assignment.
            ReportingService4.ItemTypeEnum Type = this.GetDefaultValueForInitialization<ReportingService4.ItemTypeEnum>();
            ReportingService4.ServerInfoHeader retVal = this.EndGetItemType(result, out Type);
            // Type is boxed at index 0 and the header at index 1, the same data-first order as the
            // list and property reads.
            return new object[] {
                    Type,
                    retVal};
        }
        /// <summary>
        /// Builds GetItemTypeCompletedEventArgs from the posted InvokeAsyncCompletedEventArgs and
        /// raises the event only when it has handlers.
        /// </summary>
        private void OnGetItemTypeCompleted(object state) {
            if ((this.GetItemTypeCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetItemTypeCompleted(this, new ReportingService4.GetItemTypeCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        /// <summary>
        /// Passes a null userState on to the two-argument GetItemTypeAsync overload.
        /// </summary>
        public void GetItemTypeAsync(string Item) {
            this.GetItemTypeAsync(Item, null);
        }
    }
}
