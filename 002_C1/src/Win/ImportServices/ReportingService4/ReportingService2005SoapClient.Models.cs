/*
 * Wraps the report server's SOAP model operations for a WCF client in three calling styles:
 * blocking calls, Begin/End pairs, and event-based XAsync methods. Each public convenience method
 * copies loose arguments into a generated request object. It sends that object through an explicit
 * interface member that passes it to base.Channel, then unpacks the response into a returned
 * ServerInfoHeader plus out parameters. The event-based path runs through ClientBase.InvokeAsync:
 * an OnBegin handler turns a positional object array into a Begin call, an OnEnd handler packs the
 * End results into another array, and an OnCompleted handler raises the matching event. The three
 * handler delegates for each operation are created on first use and cached in instance fields that
 * later calls reuse.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    using System;


    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<ReportingService2005Soap>, ReportingService2005Soap {
        
        /// <summary>
        /// Starts CreateModel without blocking the caller. The argument array is ordered header,
        /// model, parent, definition, properties, and the begin handler must read it by those same
        /// indexes, so both sides have to change together. userState is handed back unchanged in
        /// the completed event, which lets a caller tell overlapping calls apart.
        /// </summary>
        public void CreateModelAsync(BatchHeader BatchHeader, string Model, string Parent, byte[] Definition, Property[] Properties, object userState) {
            // Each of the three delegates is built only when its field is still null and is then
            // reused by every later call, so repeated CreateModelAsync calls allocate no new
            // delegates.
            if ((this.onBeginCreateModelDelegate == null)) {
                this.onBeginCreateModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginCreateModel);
            }
            if ((this.onEndCreateModelDelegate == null)) {
                this.onEndCreateModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndCreateModel);
            }
            if ((this.onCreateModelCompletedDelegate == null)) {
                this.onCreateModelCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateModelCompleted);
            }
            // InvokeAsync calls the begin delegate with the packed array and, once the call
            // finishes, calls the end delegate. It then posts the completed callback with the
            // results, any error, the cancel flag and userState. The post goes to the
            // synchronization context captured when InvokeAsync was called, so a call started on a
            // UI thread reports back on that thread.
            base.InvokeAsync(this.onBeginCreateModelDelegate, new object[] {
                        BatchHeader,
                        Model,
                        Parent,
                        Definition,
                        Properties}, this.onEndCreateModelDelegate, this.onCreateModelCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Explicit interface member that passes the wrapped request straight to the channel.
        /// EditorBrowsable Advanced hides it from ordinary code completion, so callers normally use
        /// the unwrapped overload that follows.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetModelDefinitionResponse ReportingService2005Soap.GetModelDefinition(GetModelDefinitionRequest request) {
            return base.Channel.GetModelDefinition(request);
        }
        
        /// <summary>
        /// Blocking call that sets only Model on a fresh request. It returns the server header, and
        /// the model definition bytes come back through the out parameter. If the channel throws,
        /// the exception reaches the caller and no result is returned.
        /// </summary>
        public ServerInfoHeader GetModelDefinition(string Model, out byte[] Definition) {
            GetModelDefinitionRequest inValue = new GetModelDefinitionRequest();
            inValue.Model = Model;
            // The cast to the interface is required because the request-taking overload exists
            // only as an explicit interface implementation. Called directly on this, the public
            // overloads would not match a GetModelDefinitionRequest argument.
            GetModelDefinitionResponse retVal = ((ReportingService2005Soap)(this)).GetModelDefinition(inValue);
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetModelDefinition(GetModelDefinitionRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetModelDefinition(request, callback, asyncState);
        }
        
        /// <summary>
        /// Begin half of the asynchronous pattern. callback and asyncState pass through unchanged
        /// to the channel, and the returned IAsyncResult must later be handed to
        /// EndGetModelDefinition to collect the result.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetModelDefinition(string Model, System.AsyncCallback callback, object asyncState) {
            GetModelDefinitionRequest inValue = new GetModelDefinitionRequest();
            inValue.Model = Model;
            return ((ReportingService2005Soap)(this)).BeginGetModelDefinition(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetModelDefinitionResponse ReportingService2005Soap.EndGetModelDefinition(System.IAsyncResult result) {
            return base.Channel.EndGetModelDefinition(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetModelDefinition(System.IAsyncResult result, out byte[] Definition) {
            GetModelDefinitionResponse retVal = ((ReportingService2005Soap)(this)).EndGetModelDefinition(result);
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Begin handler that InvokeAsync calls with the array built in GetModelDefinitionAsync.
        /// Index 0 holds the Model string, and it is the only element.
        /// </summary>
        private System.IAsyncResult OnBeginGetModelDefinition(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            return this.BeginGetModelDefinition(Model, callback, asyncState);
        }
        
        private object[] OnEndGetModelDefinition(System.IAsyncResult result) {
            // GetDefaultValueForInitialization returns default(T), which is null for this array
            // type. It only gives the local a value, because the out argument on the next line
            // overwrites it.
            byte[] Definition = this.GetDefaultValueForInitialization<byte[]>();
            ServerInfoHeader retVal = this.EndGetModelDefinition(result, out Definition);
            // Results are packed with the out value first and the header last, as {Definition,
            // ServerInfoHeader}. This positional order is what e.Results carries into
            // GetModelDefinitionCompletedEventArgs, so reordering it changes what each position
            // holds for subscribers.
            return new object[] {
                    Definition,
                    retVal};
        }
        
        /// <summary>
        /// Runs through the callback that InvokeAsync posts. If no handler is attached, the result
        /// is dropped without any other notice.
        /// </summary>
        private void OnGetModelDefinitionCompleted(object state) {
            if ((this.GetModelDefinitionCompleted != null)) {
                // state is the InvokeAsyncCompletedEventArgs that ClientBase hands to the
                // callback. Error and Cancelled are copied through, so a subscriber should check
                // them before reading results, because a failed call carries no usable results.
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetModelDefinitionCompleted(this, new GetModelDefinitionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Overload without caller state; it passes null as userState, so the completed event's
        /// UserState will be null.
        /// </summary>
        public void GetModelDefinitionAsync(string Model) {
            this.GetModelDefinitionAsync(Model, null);
        }
        
        /// <summary>
        /// Event-based entry point for GetModelDefinition. Subscribe to GetModelDefinitionCompleted
        /// before calling it, otherwise the completion callback finds no handler and the result is
        /// lost.
        /// </summary>
        public void GetModelDefinitionAsync(string Model, object userState) {
            if ((this.onBeginGetModelDefinitionDelegate == null)) {
                this.onBeginGetModelDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetModelDefinition);
            }
            if ((this.onEndGetModelDefinitionDelegate == null)) {
                this.onEndGetModelDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetModelDefinition);
            }
            if ((this.onGetModelDefinitionCompletedDelegate == null)) {
                this.onGetModelDefinitionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetModelDefinitionCompleted);
            }
            // The single-element array {Model} matches the index-0 read in
            // OnBeginGetModelDefinition.
            base.InvokeAsync(this.onBeginGetModelDefinitionDelegate, new object[] {
                        Model}, this.onEndGetModelDefinitionDelegate, this.onGetModelDefinitionCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Passes the wrapped SetModelDefinition request unchanged to the channel, like the other
        /// explicit members.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetModelDefinitionResponse ReportingService2005Soap.SetModelDefinition(SetModelDefinitionRequest request) {
            return base.Channel.SetModelDefinition(request);
        }
        
        /// <summary>
        /// Sends BatchHeader, Model and Definition in one request. The returned Warnings array is
        /// the only per-call detail besides the header, so callers that ignore it miss any warnings
        /// the server reports about the definition.
        /// </summary>
        public ServerInfoHeader SetModelDefinition(BatchHeader BatchHeader, string Model, byte[] Definition, out Warning[] Warnings) {
            SetModelDefinitionRequest inValue = new SetModelDefinitionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.Definition = Definition;
            SetModelDefinitionResponse retVal = ((ReportingService2005Soap)(this)).SetModelDefinition(inValue);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginSetModelDefinition(SetModelDefinitionRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetModelDefinition(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetModelDefinition(BatchHeader BatchHeader, string Model, byte[] Definition, System.AsyncCallback callback, object asyncState) {
            SetModelDefinitionRequest inValue = new SetModelDefinitionRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Model = Model;
            inValue.Definition = Definition;
            return ((ReportingService2005Soap)(this)).BeginSetModelDefinition(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        SetModelDefinitionResponse ReportingService2005Soap.EndSetModelDefinition(System.IAsyncResult result) {
            return base.Channel.EndSetModelDefinition(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndSetModelDefinition(System.IAsyncResult result, out Warning[] Warnings) {
            SetModelDefinitionResponse retVal = ((ReportingService2005Soap)(this)).EndSetModelDefinition(result);
            Warnings = retVal.Warnings;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads the array built in SetModelDefinitionAsync by position. For
        /// SetModelDefinitionAsync(h, "m", bytes) the array is {h, "m", bytes}, so index 0 casts to
        /// BatchHeader, index 1 to string and index 2 to byte[]. A null element casts to null for
        /// these reference types.
        /// </summary>
        private System.IAsyncResult OnBeginSetModelDefinition(object[] inValues, System.AsyncCallback callback, object asyncState) {
            BatchHeader BatchHeader = ((BatchHeader)(inValues[0]));
            string Model = ((string)(inValues[1]));
            byte[] Definition = ((byte[])(inValues[2]));
            return this.BeginSetModelDefinition(BatchHeader, Model, Definition, callback, asyncState);
        }
        
        private object[] OnEndSetModelDefinition(System.IAsyncResult result) {
            // Default value only to satisfy definite assignment; the End call's out parameter
            // replaces it.
            Warning[] Warnings = this.GetDefaultValueForInitialization<Warning[]>();
            ServerInfoHeader retVal = this.EndSetModelDefinition(result, out Warnings);
            // Packed as {Warnings, ServerInfoHeader}: the out value comes first and the header is
            // always the last element, the same layout every OnEnd handler here follows.
            return new object[] {
                    Warnings,
                    retVal};
        }
        
        /// <summary>
        /// Raises SetModelDefinitionCompleted only when a handler is attached, copying the results,
        /// error, cancel flag and userState from the posted state.
        /// </summary>
        private void OnSetModelDefinitionCompleted(object state) {
            if ((this.SetModelDefinitionCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetModelDefinitionCompleted(this, new SetModelDefinitionCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Short form that passes a null userState.
        /// </summary>
        public void SetModelDefinitionAsync(BatchHeader BatchHeader, string Model, byte[] Definition) {
            this.SetModelDefinitionAsync(BatchHeader, Model, Definition, null);
        }
        
        /// <summary>
        /// Event-based SetModelDefinition. The three delegates are cached on the first call, so
        /// later calls only allocate the argument array.
        /// </summary>
        public void SetModelDefinitionAsync(BatchHeader BatchHeader, string Model, byte[] Definition, object userState) {
            if ((this.onBeginSetModelDefinitionDelegate == null)) {
                this.onBeginSetModelDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginSetModelDefinition);
            }
            if ((this.onEndSetModelDefinitionDelegate == null)) {
                this.onEndSetModelDefinitionDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndSetModelDefinition);
            }
            if ((this.onSetModelDefinitionCompletedDelegate == null)) {
                this.onSetModelDefinitionCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetModelDefinitionCompleted);
            }
            // Array order header, model, definition must stay in step with the index reads in
            // OnBeginSetModelDefinition.
            base.InvokeAsync(this.onBeginSetModelDefinitionDelegate, new object[] {
                        BatchHeader,
                        Model,
                        Definition}, this.onEndSetModelDefinitionDelegate, this.onSetModelDefinitionCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Passes the ListModelPerspectives request to the channel without change.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListModelPerspectivesResponse ReportingService2005Soap.ListModelPerspectives(ListModelPerspectivesRequest request) {
            return base.Channel.ListModelPerspectives(request);
        }
        
        /// <summary>
        /// Returns the perspectives of the given model through the out ModelCatalogItems array,
        /// with the server header as the return value.
        /// </summary>
        public ServerInfoHeader ListModelPerspectives(string Model, out ModelCatalogItem[] ModelCatalogItems) {
            ListModelPerspectivesRequest inValue = new ListModelPerspectivesRequest();
            inValue.Model = Model;
            ListModelPerspectivesResponse retVal = ((ReportingService2005Soap)(this)).ListModelPerspectives(inValue);
            ModelCatalogItems = retVal.ModelCatalogItems;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginListModelPerspectives(ListModelPerspectivesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListModelPerspectives(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListModelPerspectives(string Model, System.AsyncCallback callback, object asyncState) {
            ListModelPerspectivesRequest inValue = new ListModelPerspectivesRequest();
            inValue.Model = Model;
            return ((ReportingService2005Soap)(this)).BeginListModelPerspectives(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListModelPerspectivesResponse ReportingService2005Soap.EndListModelPerspectives(System.IAsyncResult result) {
            return base.Channel.EndListModelPerspectives(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndListModelPerspectives(System.IAsyncResult result, out ModelCatalogItem[] ModelCatalogItems) {
            ListModelPerspectivesResponse retVal = ((ReportingService2005Soap)(this)).EndListModelPerspectives(result);
            ModelCatalogItems = retVal.ModelCatalogItems;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 0 is the Model string from ListModelPerspectivesAsync.
        /// </summary>
        private System.IAsyncResult OnBeginListModelPerspectives(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            return this.BeginListModelPerspectives(Model, callback, asyncState);
        }
        
        private object[] OnEndListModelPerspectives(System.IAsyncResult result) {
            // Placeholder default, overwritten by the out argument of EndListModelPerspectives.
            ModelCatalogItem[] ModelCatalogItems = this.GetDefaultValueForInitialization<ModelCatalogItem[]>();
            ServerInfoHeader retVal = this.EndListModelPerspectives(result, out ModelCatalogItems);
            // Packed as {ModelCatalogItems, ServerInfoHeader} for
            // ListModelPerspectivesCompletedEventArgs.
            return new object[] {
                    ModelCatalogItems,
                    retVal};
        }
        
        /// <summary>
        /// Casts the posted state and raises ListModelPerspectivesCompleted, but only if a handler
        /// is attached.
        /// </summary>
        private void OnListModelPerspectivesCompleted(object state) {
            if ((this.ListModelPerspectivesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListModelPerspectivesCompleted(this, new ListModelPerspectivesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListModelPerspectivesAsync(string Model) {
            this.ListModelPerspectivesAsync(Model, null);
        }
        
        /// <summary>
        /// Event-based perspective listing. The one-element array {Model} pairs with the single
        /// index read in the begin handler.
        /// </summary>
        public void ListModelPerspectivesAsync(string Model, object userState) {
            if ((this.onBeginListModelPerspectivesDelegate == null)) {
                this.onBeginListModelPerspectivesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListModelPerspectives);
            }
            if ((this.onEndListModelPerspectivesDelegate == null)) {
                this.onEndListModelPerspectivesDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListModelPerspectives);
            }
            if ((this.onListModelPerspectivesCompletedDelegate == null)) {
                this.onListModelPerspectivesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListModelPerspectivesCompleted);
            }
            base.InvokeAsync(this.onBeginListModelPerspectivesDelegate, new object[] {
                        Model}, this.onEndListModelPerspectivesDelegate, this.onListModelPerspectivesCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Passes the GetUserModel request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetUserModelResponse ReportingService2005Soap.GetUserModel(GetUserModelRequest request) {
            return base.Channel.GetUserModel(request);
        }
        
        /// <summary>
        /// Unlike GetModelDefinition, this request also carries a Perspective. Definition receives
        /// the bytes the server returns for that model and perspective pair.
        /// </summary>
        public ServerInfoHeader GetUserModel(string Model, string Perspective, out byte[] Definition) {
            GetUserModelRequest inValue = new GetUserModelRequest();
            inValue.Model = Model;
            inValue.Perspective = Perspective;
            GetUserModelResponse retVal = ((ReportingService2005Soap)(this)).GetUserModel(inValue);
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetUserModel(GetUserModelRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetUserModel(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetUserModel(string Model, string Perspective, System.AsyncCallback callback, object asyncState) {
            GetUserModelRequest inValue = new GetUserModelRequest();
            inValue.Model = Model;
            inValue.Perspective = Perspective;
            return ((ReportingService2005Soap)(this)).BeginGetUserModel(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetUserModelResponse ReportingService2005Soap.EndGetUserModel(System.IAsyncResult result) {
            return base.Channel.EndGetUserModel(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetUserModel(System.IAsyncResult result, out byte[] Definition) {
            GetUserModelResponse retVal = ((ReportingService2005Soap)(this)).EndGetUserModel(result);
            Definition = retVal.Definition;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// For GetUserModelAsync("m", "p") the array is {"m", "p"}, so index 0 is Model and index 1
        /// is Perspective. Swapping the order in either place would silently exchange the two
        /// strings, since both are strings and no cast would fail.
        /// </summary>
        private System.IAsyncResult OnBeginGetUserModel(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            string Perspective = ((string)(inValues[1]));
            return this.BeginGetUserModel(Model, Perspective, callback, asyncState);
        }
        
        private object[] OnEndGetUserModel(System.IAsyncResult result) {
            // Default placeholder, replaced by the out result on the next line.
            byte[] Definition = this.GetDefaultValueForInitialization<byte[]>();
            ServerInfoHeader retVal = this.EndGetUserModel(result, out Definition);
            // Packed as {Definition, ServerInfoHeader}, with the header last.
            return new object[] {
                    Definition,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetUserModelCompleted with the forwarded results, error, cancellation flag and
        /// user state, or does nothing if there is no subscriber.
        /// </summary>
        private void OnGetUserModelCompleted(object state) {
            if ((this.GetUserModelCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetUserModelCompleted(this, new GetUserModelCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void GetUserModelAsync(string Model, string Perspective) {
            this.GetUserModelAsync(Model, Perspective, null);
        }
        
        /// <summary>
        /// Event-based GetUserModel. Model must come before Perspective in the packed array.
        /// </summary>
        public void GetUserModelAsync(string Model, string Perspective, object userState) {
            if ((this.onBeginGetUserModelDelegate == null)) {
                this.onBeginGetUserModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetUserModel);
            }
            if ((this.onEndGetUserModelDelegate == null)) {
                this.onEndGetUserModelDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetUserModel);
            }
            if ((this.onGetUserModelCompletedDelegate == null)) {
                this.onGetUserModelCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetUserModelCompleted);
            }
            base.InvokeAsync(this.onBeginGetUserModelDelegate, new object[] {
                        Model,
                        Perspective}, this.onEndGetUserModelDelegate, this.onGetUserModelCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Passes the ListModelItemChildren request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListModelItemChildrenResponse ReportingService2005Soap.ListModelItemChildren(ListModelItemChildrenRequest request) {
            return base.Channel.ListModelItemChildren(request);
        }
        
        /// <summary>
        /// Lists the children of ModelItemID within Model. Recursive is sent as given and decides
        /// on the server side whether only direct children or deeper levels are returned. The items
        /// come back through ModelItems.
        /// </summary>
        public ServerInfoHeader ListModelItemChildren(string Model, string ModelItemID, bool Recursive, out ModelItem[] ModelItems) {
            ListModelItemChildrenRequest inValue = new ListModelItemChildrenRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            inValue.Recursive = Recursive;
            ListModelItemChildrenResponse retVal = ((ReportingService2005Soap)(this)).ListModelItemChildren(inValue);
            ModelItems = retVal.ModelItems;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginListModelItemChildren(ListModelItemChildrenRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListModelItemChildren(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListModelItemChildren(string Model, string ModelItemID, bool Recursive, System.AsyncCallback callback, object asyncState) {
            ListModelItemChildrenRequest inValue = new ListModelItemChildrenRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            inValue.Recursive = Recursive;
            return ((ReportingService2005Soap)(this)).BeginListModelItemChildren(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        ListModelItemChildrenResponse ReportingService2005Soap.EndListModelItemChildren(System.IAsyncResult result) {
            return base.Channel.EndListModelItemChildren(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndListModelItemChildren(System.IAsyncResult result, out ModelItem[] ModelItems) {
            ListModelItemChildrenResponse retVal = ((ReportingService2005Soap)(this)).EndListModelItemChildren(result);
            ModelItems = retVal.ModelItems;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads {Model, ModelItemID, Recursive} by index from the array built in
        /// ListModelItemChildrenAsync.
        /// </summary>
        private System.IAsyncResult OnBeginListModelItemChildren(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            string ModelItemID = ((string)(inValues[1]));
            // Unboxes index 2 to bool. This works because ListModelItemChildrenAsync always boxes
            // a bool parameter there; a null or differently typed element at that index would make
            // the unbox throw.
            bool Recursive = ((bool)(inValues[2]));
            return this.BeginListModelItemChildren(Model, ModelItemID, Recursive, callback, asyncState);
        }
        
        private object[] OnEndListModelItemChildren(System.IAsyncResult result) {
            // Default placeholder, overwritten by the out argument.
            ModelItem[] ModelItems = this.GetDefaultValueForInitialization<ModelItem[]>();
            ServerInfoHeader retVal = this.EndListModelItemChildren(result, out ModelItems);
            // Packed as {ModelItems, ServerInfoHeader}.
            return new object[] {
                    ModelItems,
                    retVal};
        }
        
        /// <summary>
        /// Raises ListModelItemChildrenCompleted only when a handler is attached.
        /// </summary>
        private void OnListModelItemChildrenCompleted(object state) {
            if ((this.ListModelItemChildrenCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListModelItemChildrenCompleted(this, new ListModelItemChildrenCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void ListModelItemChildrenAsync(string Model, string ModelItemID, bool Recursive) {
            this.ListModelItemChildrenAsync(Model, ModelItemID, Recursive, null);
        }
        
        /// <summary>
        /// Event-based child listing. The Recursive bool is boxed into the array here and unboxed
        /// again in the begin handler.
        /// </summary>
        public void ListModelItemChildrenAsync(string Model, string ModelItemID, bool Recursive, object userState) {
            if ((this.onBeginListModelItemChildrenDelegate == null)) {
                this.onBeginListModelItemChildrenDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginListModelItemChildren);
            }
            if ((this.onEndListModelItemChildrenDelegate == null)) {
                this.onEndListModelItemChildrenDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndListModelItemChildren);
            }
            if ((this.onListModelItemChildrenCompletedDelegate == null)) {
                this.onListModelItemChildrenCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListModelItemChildrenCompleted);
            }
            base.InvokeAsync(this.onBeginListModelItemChildrenDelegate, new object[] {
                        Model,
                        ModelItemID,
                        Recursive}, this.onEndListModelItemChildrenDelegate, this.onListModelItemChildrenCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Passes the GetModelItemPermissions request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetModelItemPermissionsResponse ReportingService2005Soap.GetModelItemPermissions(GetModelItemPermissionsRequest request) {
            return base.Channel.GetModelItemPermissions(request);
        }
        
        /// <summary>
        /// Asks for the permissions on one model item. They come back as a string array through the
        /// out parameter, while the method returns the header.
        /// </summary>
        public ServerInfoHeader GetModelItemPermissions(string Model, string ModelItemID, out string[] Permissions) {
            GetModelItemPermissionsRequest inValue = new GetModelItemPermissionsRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            GetModelItemPermissionsResponse retVal = ((ReportingService2005Soap)(this)).GetModelItemPermissions(inValue);
            Permissions = retVal.Permissions;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetModelItemPermissions(GetModelItemPermissionsRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetModelItemPermissions(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetModelItemPermissions(string Model, string ModelItemID, System.AsyncCallback callback, object asyncState) {
            GetModelItemPermissionsRequest inValue = new GetModelItemPermissionsRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            return ((ReportingService2005Soap)(this)).BeginGetModelItemPermissions(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetModelItemPermissionsResponse ReportingService2005Soap.EndGetModelItemPermissions(System.IAsyncResult result) {
            return base.Channel.EndGetModelItemPermissions(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetModelItemPermissions(System.IAsyncResult result, out string[] Permissions) {
            GetModelItemPermissionsResponse retVal = ((ReportingService2005Soap)(this)).EndGetModelItemPermissions(result);
            Permissions = retVal.Permissions;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Index 0 is Model and index 1 is ModelItemID. Both are strings, so a swapped order would
        /// not fail a cast.
        /// </summary>
        private System.IAsyncResult OnBeginGetModelItemPermissions(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            string ModelItemID = ((string)(inValues[1]));
            return this.BeginGetModelItemPermissions(Model, ModelItemID, callback, asyncState);
        }
        
        private object[] OnEndGetModelItemPermissions(System.IAsyncResult result) {
            // Default placeholder, overwritten by the out argument.
            string[] Permissions = this.GetDefaultValueForInitialization<string[]>();
            ServerInfoHeader retVal = this.EndGetModelItemPermissions(result, out Permissions);
            // Packed as {Permissions, ServerInfoHeader}.
            return new object[] {
                    Permissions,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetModelItemPermissionsCompleted with the forwarded results, error, cancellation
        /// flag and user state, if a handler is attached.
        /// </summary>
        private void OnGetModelItemPermissionsCompleted(object state) {
            if ((this.GetModelItemPermissionsCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetModelItemPermissionsCompleted(this, new GetModelItemPermissionsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        public void GetModelItemPermissionsAsync(string Model, string ModelItemID) {
            this.GetModelItemPermissionsAsync(Model, ModelItemID, null);
        }
        
        /// <summary>
        /// Event-based permission query, with the same lazy delegate caching as the other
        /// operations.
        /// </summary>
        public void GetModelItemPermissionsAsync(string Model, string ModelItemID, object userState) {
            if ((this.onBeginGetModelItemPermissionsDelegate == null)) {
                this.onBeginGetModelItemPermissionsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.BeginOperationDelegate(this.OnBeginGetModelItemPermissions);
            }
            if ((this.onEndGetModelItemPermissionsDelegate == null)) {
                this.onEndGetModelItemPermissionsDelegate = new System.ServiceModel.ClientBase<ReportingService2005Soap>.EndOperationDelegate(this.OnEndGetModelItemPermissions);
            }
            if ((this.onGetModelItemPermissionsCompletedDelegate == null)) {
                this.onGetModelItemPermissionsCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetModelItemPermissionsCompleted);
            }
            base.InvokeAsync(this.onBeginGetModelItemPermissionsDelegate, new object[] {
                        Model,
                        ModelItemID}, this.onEndGetModelItemPermissionsDelegate, this.onGetModelItemPermissionsCompletedDelegate, userState);
        }
        
        /// <summary>
        /// Passes the GetModelItemPolicies request to the channel unchanged.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetModelItemPoliciesResponse ReportingService2005Soap.GetModelItemPolicies(GetModelItemPoliciesRequest request) {
            return base.Channel.GetModelItemPolicies(request);
        }
        
        /// <summary>
        /// The only operation here with two out values. Policies receives the item's policy array,
        /// and InheritParent receives the response's InheritParent flag, both copied before the
        /// header is returned.
        /// </summary>
        public ServerInfoHeader GetModelItemPolicies(string Model, string ModelItemID, out Policy[] Policies, out bool InheritParent) {
            GetModelItemPoliciesRequest inValue = new GetModelItemPoliciesRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            GetModelItemPoliciesResponse retVal = ((ReportingService2005Soap)(this)).GetModelItemPolicies(inValue);
            Policies = retVal.Policies;
            InheritParent = retVal.InheritParent;
            return retVal.ServerInfoHeader;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult ReportingService2005Soap.BeginGetModelItemPolicies(GetModelItemPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetModelItemPolicies(request, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetModelItemPolicies(string Model, string ModelItemID, System.AsyncCallback callback, object asyncState) {
            GetModelItemPoliciesRequest inValue = new GetModelItemPoliciesRequest();
            inValue.Model = Model;
            inValue.ModelItemID = ModelItemID;
            return ((ReportingService2005Soap)(this)).BeginGetModelItemPolicies(inValue, callback, asyncState);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        GetModelItemPoliciesResponse ReportingService2005Soap.EndGetModelItemPolicies(System.IAsyncResult result) {
            return base.Channel.EndGetModelItemPolicies(result);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public ServerInfoHeader EndGetModelItemPolicies(System.IAsyncResult result, out Policy[] Policies, out bool InheritParent) {
            GetModelItemPoliciesResponse retVal = ((ReportingService2005Soap)(this)).EndGetModelItemPolicies(result);
            Policies = retVal.Policies;
            InheritParent = retVal.InheritParent;
            return retVal.ServerInfoHeader;
        }
        
        /// <summary>
        /// Reads {Model, ModelItemID} in the order GetModelItemPoliciesAsync packs them.
        /// </summary>
        private System.IAsyncResult OnBeginGetModelItemPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Model = ((string)(inValues[0]));
            string ModelItemID = ((string)(inValues[1]));
            return this.BeginGetModelItemPolicies(Model, ModelItemID, callback, asyncState);
        }
        
        private object[] OnEndGetModelItemPolicies(System.IAsyncResult result) {
            Policy[] Policies = this.GetDefaultValueForInitialization<Policy[]>();
            // For bool the default is false. It is a placeholder only, because the out argument
            // always assigns InheritParent when End returns normally.
            bool InheritParent = this.GetDefaultValueForInitialization<bool>();
            ServerInfoHeader retVal = this.EndGetModelItemPolicies(result, out Policies, out InheritParent);
            // Packed as three elements {Policies, InheritParent, ServerInfoHeader}, so the header
            // sits at index 2 here rather than index 1 as in the single-out operations, and
            // InheritParent travels boxed.
            return new object[] {
                    Policies,
                    InheritParent,
                    retVal};
        }
        
        /// <summary>
        /// Raises GetModelItemPoliciesCompleted with the forwarded results, error, cancellation
        /// flag and user state, or does nothing without a subscriber.
        /// </summary>
        private void OnGetModelItemPoliciesCompleted(object state) {
            if ((this.GetModelItemPoliciesCompleted != null)) {
                System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetModelItemPoliciesCompleted(this, new GetModelItemPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }
        
        /// <summary>
        /// Short form that passes a null userState to the full overload.
        /// </summary>
        public void GetModelItemPoliciesAsync(string Model, string ModelItemID) {
            this.GetModelItemPoliciesAsync(Model, ModelItemID, null);
        }
    }

    #pragma warning restore 1591
}
