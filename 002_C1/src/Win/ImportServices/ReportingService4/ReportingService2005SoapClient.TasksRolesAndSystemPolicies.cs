/*
 * Wraps the role, task and system-policy operations of the report server SOAP contract for a WCF
 * client, and offers each operation in three call styles. Synchronous overloads build a request
 * message from loose parameters and send it through the contract's explicit implementation to
 * base.Channel. They then unpack the response into out parameters and return its ServerInfoHeader.
 * Begin/End pairs do the same across the IAsyncResult pattern. The XxxAsync methods hand lazily
 * cached Begin, End and completion delegates to ClientBase.InvokeAsync, which runs Begin, then
 * End, then posts the handler that raises the matching Completed event. The object[] layouts built
 * in XxxAsync and OnEndXxx must stay index-aligned with the OnBeginXxx casts and with whatever
 * reads the event args' Results by position.
 */
namespace C1.Win.ImportServices.ReportingService4 {
    public partial class ReportingService2005SoapClient : System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>, C1.Win.ImportServices.ReportingService4.ReportingService2005Soap {
        /// <summary>
        /// Completes a ListTasks call started by BeginListTasks, which OnBeginListTasks also uses
        /// within ListTasksAsync. The interface cast routes the call to the explicit EndListTasks,
        /// which finishes it on the channel. Tasks is handed out exactly as the response holds it,
        /// with no copy or empty-array substitution, and it is not assigned if the End call throws.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListTasks(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Task[] Tasks) {
            C1.Win.ImportServices.ReportingService4.ListTasksResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListTasks(result);
            Tasks = retVal.Tasks;
            return retVal.ServerInfoHeader;
        }
        /// <summary>
        /// Begin adapter for InvokeAsync. It unboxes the single SecurityScope value that
        /// ListTasksAsync put at index 0 and starts the call. An inValues array of any other shape
        /// fails here with a cast or index error before any request is sent.
        /// </summary>
        private System.IAsyncResult OnBeginListTasks(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope = ((C1.Win.ImportServices.ReportingService4.SecurityScopeEnum)(inValues[0]));
            return this.BeginListTasks(SecurityScope, callback, asyncState);
        }
        /// <summary>
        /// End adapter for InvokeAsync. It finishes the call and packs the outputs for the
        /// completed event with the out value first and the header last, so Results[0] is the Task
        /// array and Results[1] the ServerInfoHeader.
        /// </summary>
        private object[] OnEndListTasks(System.IAsyncResult result) {
            // The default value only satisfies definite assignment, since EndListTasks must assign
            // the out parameter whenever it returns. If it throws instead, no array is built and
            // InvokeAsync receives the exception.
            C1.Win.ImportServices.ReportingService4.Task[] Tasks = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Task[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListTasks(result, out Tasks);
            return new object[] {
                    Tasks,
                    retVal};
        }

        /// <summary>
        /// Completion callback that InvokeAsync posts. With no subscriber the outcome, including
        /// any error, is simply dropped. Otherwise the base args are re-wrapped in the
        /// operation-specific args type with Results, Error, Cancelled and UserState passed along
        /// unchanged.
        /// </summary>
        private void OnListTasksCompleted(object state) {
            if ((this.ListTasksCompleted != null)) {
                // InvokeAsync passes its own completion args as the callback state, which is what
                // makes this cast hold for calls started through ListTasksAsync.
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListTasksCompleted(this, new ListTasksCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Convenience overload with a null user state, so handlers cannot tell overlapping
        /// ListTasks calls apart by UserState.
        /// </summary>
        public void ListTasksAsync(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope) {
            this.ListTasksAsync(SecurityScope, null);
        }

        /// <summary>
        /// Event-based entry point that returns at once and reports through ListTasksCompleted. The
        /// three delegates are created on first use and then kept in fields, so later calls on this
        /// client reuse the same instances. userState comes back to handlers as UserState.
        /// </summary>
        public void ListTasksAsync(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope, object userState) {
            if ((this.onBeginListTasksDelegate == null)) {
                this.onBeginListTasksDelegate = new BeginOperationDelegate(this.OnBeginListTasks);
            }
            if ((this.onEndListTasksDelegate == null)) {
                this.onEndListTasksDelegate = new EndOperationDelegate(this.OnEndListTasks);
            }
            if ((this.onListTasksCompletedDelegate == null)) {
                this.onListTasksCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListTasksCompleted);
            }
            // SecurityScope is boxed into the one-element array that OnBeginListTasks reads at
            // index 0. InvokeAsync then calls the Begin adapter, the End adapter once the call
            // finishes, and finally the posted completion callback.
            base.InvokeAsync(this.onBeginListTasksDelegate, new object[] {
                        SecurityScope}, this.onEndListTasksDelegate, this.onListTasksCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit contract member that does the actual channel send for ListRoles. Callers
        /// outside the class reach it only through an interface cast, which is how the public
        /// overloads below use it.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListRolesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.ListRoles(C1.Win.ImportServices.ReportingService4.ListRolesRequest request) {
            return base.Channel.ListRoles(request);
        }

        /// <summary>
        /// Synchronous form: it wraps SecurityScope in a ListRolesRequest and blocks until the
        /// channel returns. It then splits the response into the Roles out value and the returned
        /// header. Channel exceptions propagate to the caller, and Roles stays unassigned in that
        /// case.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader ListRoles(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope, out C1.Win.ImportServices.ReportingService4.Role[] Roles) {
            C1.Win.ImportServices.ReportingService4.ListRolesRequest inValue = new C1.Win.ImportServices.ReportingService4.ListRolesRequest();
            inValue.SecurityScope = SecurityScope;
            // The cast selects the request-message member. The public overloads named ListRoles do
            // not accept a ListRolesRequest, so without the cast this call would not resolve.
            C1.Win.ImportServices.ReportingService4.ListRolesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).ListRoles(inValue);
            Roles = retVal.Roles;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member that forwards the request, callback and state directly to the
        /// channel's asynchronous send.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginListRoles(C1.Win.ImportServices.ReportingService4.ListRolesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginListRoles(request, callback, asyncState);
        }

        /// <summary>
        /// Builds the same request as the synchronous ListRoles and starts it. The returned
        /// IAsyncResult must be passed to EndListRoles(result, out Roles) to get the roles or see
        /// any failure.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginListRoles(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.ListRolesRequest inValue = new C1.Win.ImportServices.ReportingService4.ListRolesRequest();
            inValue.SecurityScope = SecurityScope;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginListRoles(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member. It completes the channel call, so a fault raised by the service
        /// surfaces here as an exception.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.ListRolesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndListRoles(System.IAsyncResult result) {
            return base.Channel.EndListRoles(result);
        }

        /// <summary>
        /// Public End counterpart that unpacks the response message into the Roles out value and
        /// the ServerInfoHeader, matching what the synchronous ListRoles returns.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndListRoles(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Role[] Roles) {
            C1.Win.ImportServices.ReportingService4.ListRolesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndListRoles(result);
            Roles = retVal.Roles;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Begin adapter for ListRolesAsync. It reads SecurityScope from index 0, matching the
        /// one-element array that ListRolesAsync builds.
        /// </summary>
        private System.IAsyncResult OnBeginListRoles(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope = ((C1.Win.ImportServices.ReportingService4.SecurityScopeEnum)(inValues[0]));
            return this.BeginListRoles(SecurityScope, callback, asyncState);
        }

        /// <summary>
        /// Packs Roles and the header in that order. For any successful call Results has length 2,
        /// with the role array at 0 and the ServerInfoHeader at 1.
        /// </summary>
        private object[] OnEndListRoles(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Role[] Roles = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Role[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndListRoles(result, out Roles);
            return new object[] {
                    Roles,
                    retVal};
        }

        /// <summary>
        /// Raises ListRolesCompleted only when a handler is attached. Errors and cancellation reach
        /// the handler through the args rather than being thrown.
        /// </summary>
        private void OnListRolesCompleted(object state) {
            if ((this.ListRolesCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.ListRolesCompleted(this, new ListRolesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void ListRolesAsync(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope) {
            this.ListRolesAsync(SecurityScope, null);
        }

        /// <summary>
        /// Lazily creates and caches the three ListRoles delegates, then hands SecurityScope and
        /// userState to InvokeAsync. Completion arrives later through ListRolesCompleted, not
        /// through a return value.
        /// </summary>
        public void ListRolesAsync(C1.Win.ImportServices.ReportingService4.SecurityScopeEnum SecurityScope, object userState) {
            if ((this.onBeginListRolesDelegate == null)) {
                this.onBeginListRolesDelegate = new BeginOperationDelegate(this.OnBeginListRoles);
            }
            if ((this.onEndListRolesDelegate == null)) {
                this.onEndListRolesDelegate = new EndOperationDelegate(this.OnEndListRoles);
            }
            if ((this.onListRolesCompletedDelegate == null)) {
                this.onListRolesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnListRolesCompleted);
            }
            base.InvokeAsync(this.onBeginListRolesDelegate, new object[] {
                        SecurityScope}, this.onEndListRolesDelegate, this.onListRolesCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit member that sends a CreateRoleRequest on the channel and returns the whole
        /// response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateRoleResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.CreateRole(C1.Win.ImportServices.ReportingService4.CreateRoleRequest request) {
            return base.Channel.CreateRole(request);
        }

        /// <summary>
        /// Synchronous role creation. The four arguments are copied straight into the request with
        /// no checks on a null Name or empty Tasks, so any such rule is the service's to enforce.
        /// Only the response header comes back, and failures surface as exceptions from the
        /// channel.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader CreateRole(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks) {
            C1.Win.ImportServices.ReportingService4.CreateRoleRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateRoleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Name = Name;
            inValue.Description = Description;
            inValue.Tasks = Tasks;
            C1.Win.ImportServices.ReportingService4.CreateRoleResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).CreateRole(inValue);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member that forwards to the channel's asynchronous CreateRole.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginCreateRole(C1.Win.ImportServices.ReportingService4.CreateRoleRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginCreateRole(request, callback, asyncState);
        }

        /// <summary>
        /// Builds the same four-field request as the synchronous CreateRole and starts it. Pair the
        /// result with EndCreateRole to observe completion or failure.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginCreateRole(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.CreateRoleRequest inValue = new C1.Win.ImportServices.ReportingService4.CreateRoleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Name = Name;
            inValue.Description = Description;
            inValue.Tasks = Tasks;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginCreateRole(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member that completes the channel call and returns the response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.CreateRoleResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndCreateRole(System.IAsyncResult result) {
            return base.Channel.EndCreateRole(result);
        }

        /// <summary>
        /// Returns only the ServerInfoHeader, because creating a role yields no other outputs.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndCreateRole(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.CreateRoleResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndCreateRole(result);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Index mapping must match CreateRoleAsync: 0 BatchHeader, 1 Name, 2 Description, 3 Tasks.
        /// Name and Description are both strings, so swapping their positions would pass the casts
        /// but send each value in the other's field.
        /// </summary>
        private System.IAsyncResult OnBeginCreateRole(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Name = ((string)(inValues[1]));
            string Description = ((string)(inValues[2]));
            C1.Win.ImportServices.ReportingService4.Task[] Tasks = ((C1.Win.ImportServices.ReportingService4.Task[])(inValues[3]));
            return this.BeginCreateRole(BatchHeader, Name, Description, Tasks, callback, asyncState);
        }

        /// <summary>
        /// Only the header comes back, so Results is a one-element array with the ServerInfoHeader
        /// at index 0.
        /// </summary>
        private object[] OnEndCreateRole(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndCreateRole(result);
            return new object[] {
                    retVal};
        }

        /// <summary>
        /// Raises CreateRoleCompleted if anyone listens, carrying the single-element result array
        /// plus error, cancel flag and user state.
        /// </summary>
        private void OnCreateRoleCompleted(object state) {
            if ((this.CreateRoleCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.CreateRoleCompleted(this, new CreateRoleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void CreateRoleAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks) {
            this.CreateRoleAsync(BatchHeader, Name, Description, Tasks, null);
        }

        /// <summary>
        /// Lazily caches the CreateRole delegates. It boxes the four arguments in the order
        /// OnBeginCreateRole reads them and starts the call through InvokeAsync.
        /// </summary>
        public void CreateRoleAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks, object userState) {
            if ((this.onBeginCreateRoleDelegate == null)) {
                this.onBeginCreateRoleDelegate = new BeginOperationDelegate(this.OnBeginCreateRole);
            }
            if ((this.onEndCreateRoleDelegate == null)) {
                this.onEndCreateRoleDelegate = new EndOperationDelegate(this.OnEndCreateRole);
            }
            if ((this.onCreateRoleCompletedDelegate == null)) {
                this.onCreateRoleCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnCreateRoleCompleted);
            }
            base.InvokeAsync(this.onBeginCreateRoleDelegate, new object[] {
                        BatchHeader,
                        Name,
                        Description,
                        Tasks}, this.onEndCreateRoleDelegate, this.onCreateRoleCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit member that sends a DeleteRoleRequest on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.DeleteRoleResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.DeleteRole(C1.Win.ImportServices.ReportingService4.DeleteRoleRequest request) {
            return base.Channel.DeleteRole(request);
        }

        /// <summary>
        /// Synchronous delete by role name under the given BatchHeader. Only the header is
        /// returned, and a failed delete reaches the caller as an exception.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader DeleteRole(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name) {
            C1.Win.ImportServices.ReportingService4.DeleteRoleRequest inValue = new C1.Win.ImportServices.ReportingService4.DeleteRoleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Name = Name;
            C1.Win.ImportServices.ReportingService4.DeleteRoleResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).DeleteRole(inValue);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member forwarding to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginDeleteRole(C1.Win.ImportServices.ReportingService4.DeleteRoleRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginDeleteRole(request, callback, asyncState);
        }

        /// <summary>
        /// Starts a delete with the same two-field request as the synchronous form. Finish it with
        /// EndDeleteRole.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginDeleteRole(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.DeleteRoleRequest inValue = new C1.Win.ImportServices.ReportingService4.DeleteRoleRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Name = Name;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginDeleteRole(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member that completes the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.DeleteRoleResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndDeleteRole(System.IAsyncResult result) {
            return base.Channel.EndDeleteRole(result);
        }

        /// <summary>
        /// Public End form that returns just the ServerInfoHeader from the delete response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndDeleteRole(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.DeleteRoleResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndDeleteRole(result);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Reads BatchHeader from index 0 and Name from index 1, the order DeleteRoleAsync uses.
        /// </summary>
        private System.IAsyncResult OnBeginDeleteRole(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Name = ((string)(inValues[1]));
            return this.BeginDeleteRole(BatchHeader, Name, callback, asyncState);
        }

        /// <summary>
        /// Wraps the lone header as Results[0].
        /// </summary>
        private object[] OnEndDeleteRole(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndDeleteRole(result);
            return new object[] {
                    retVal};
        }

        /// <summary>
        /// Forwards the DeleteRole outcome to DeleteRoleCompleted when it has a subscriber.
        /// </summary>
        private void OnDeleteRoleCompleted(object state) {
            if ((this.DeleteRoleCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.DeleteRoleCompleted(this, new DeleteRoleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void DeleteRoleAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name) {
            this.DeleteRoleAsync(BatchHeader, Name, null);
        }

        /// <summary>
        /// Lazily creates the DeleteRole delegates on first use, then starts the call with the
        /// two-element argument array.
        /// </summary>
        public void DeleteRoleAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, object userState) {
            if ((this.onBeginDeleteRoleDelegate == null)) {
                this.onBeginDeleteRoleDelegate = new BeginOperationDelegate(this.OnBeginDeleteRole);
            }
            if ((this.onEndDeleteRoleDelegate == null)) {
                this.onEndDeleteRoleDelegate = new EndOperationDelegate(this.OnEndDeleteRole);
            }
            if ((this.onDeleteRoleCompletedDelegate == null)) {
                this.onDeleteRoleCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnDeleteRoleCompleted);
            }
            base.InvokeAsync(this.onBeginDeleteRoleDelegate, new object[] {
                        BatchHeader,
                        Name}, this.onEndDeleteRoleDelegate, this.onDeleteRoleCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit member that sends a GetRolePropertiesRequest and returns the response message.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetRolePropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetRoleProperties(C1.Win.ImportServices.ReportingService4.GetRolePropertiesRequest request) {
            return base.Channel.GetRoleProperties(request);
        }

        /// <summary>
        /// Looks up a role by Name only. The response carries two outputs, returned through the
        /// Tasks and Description out parameters, and the ServerInfoHeader is the return value. Both
        /// out values are passed through as received.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetRoleProperties(string Name, out C1.Win.ImportServices.ReportingService4.Task[] Tasks, out string Description) {
            C1.Win.ImportServices.ReportingService4.GetRolePropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetRolePropertiesRequest();
            inValue.Name = Name;
            C1.Win.ImportServices.ReportingService4.GetRolePropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetRoleProperties(inValue);
            Tasks = retVal.Tasks;
            Description = retVal.Description;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member forwarding to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetRoleProperties(C1.Win.ImportServices.ReportingService4.GetRolePropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetRoleProperties(request, callback, asyncState);
        }

        /// <summary>
        /// Starts the lookup with a request holding only Name. EndGetRoleProperties later yields
        /// the tasks, description and header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetRoleProperties(string Name, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetRolePropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetRolePropertiesRequest();
            inValue.Name = Name;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetRoleProperties(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member that completes the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetRolePropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetRoleProperties(System.IAsyncResult result) {
            return base.Channel.EndGetRoleProperties(result);
        }

        /// <summary>
        /// Unpacks the response the same way the synchronous GetRoleProperties does: two out values
        /// plus the returned header.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetRoleProperties(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Task[] Tasks, out string Description) {
            C1.Win.ImportServices.ReportingService4.GetRolePropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetRoleProperties(result);
            Tasks = retVal.Tasks;
            Description = retVal.Description;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Single-argument Begin adapter. Name sits at index 0 of the array built by
        /// GetRolePropertiesAsync.
        /// </summary>
        private System.IAsyncResult OnBeginGetRoleProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            string Name = ((string)(inValues[0]));
            return this.BeginGetRoleProperties(Name, callback, asyncState);
        }

        /// <summary>
        /// Both out targets get default values only to satisfy definite assignment. Results is laid
        /// out as [Tasks, Description, ServerInfoHeader], so the header is at index 2 here and not
        /// at 1 as in the list operations.
        /// </summary>
        private object[] OnEndGetRoleProperties(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Task[] Tasks = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Task[]>();
            string Description = base.GetDefaultValueForInitialization<string>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetRoleProperties(result, out Tasks, out Description);
            return new object[] {
                    Tasks,
                    Description,
                    retVal};
        }

        /// <summary>
        /// Raises GetRolePropertiesCompleted with the three-element result array when a handler is
        /// attached.
        /// </summary>
        private void OnGetRolePropertiesCompleted(object state) {
            if ((this.GetRolePropertiesCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetRolePropertiesCompleted(this, new GetRolePropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void GetRolePropertiesAsync(string Name) {
            this.GetRolePropertiesAsync(Name, null);
        }

        /// <summary>
        /// Lazily caches the GetRoleProperties delegates and starts the call with Name boxed in a
        /// one-element array.
        /// </summary>
        public void GetRolePropertiesAsync(string Name, object userState) {
            if ((this.onBeginGetRolePropertiesDelegate == null)) {
                this.onBeginGetRolePropertiesDelegate = new BeginOperationDelegate(this.OnBeginGetRoleProperties);
            }
            if ((this.onEndGetRolePropertiesDelegate == null)) {
                this.onEndGetRolePropertiesDelegate = new EndOperationDelegate(this.OnEndGetRoleProperties);
            }
            if ((this.onGetRolePropertiesCompletedDelegate == null)) {
                this.onGetRolePropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetRolePropertiesCompleted);
            }
            base.InvokeAsync(this.onBeginGetRolePropertiesDelegate, new object[] {
                        Name}, this.onEndGetRolePropertiesDelegate, this.onGetRolePropertiesCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit member that sends a SetRolePropertiesRequest on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetRolePropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetRoleProperties(C1.Win.ImportServices.ReportingService4.SetRolePropertiesRequest request) {
            return base.Channel.SetRoleProperties(request);
        }

        /// <summary>
        /// Synchronous update of a role. It takes the same four values as CreateRole and copies
        /// them unchanged into the request, and only the header is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetRoleProperties(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks) {
            C1.Win.ImportServices.ReportingService4.SetRolePropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetRolePropertiesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Name = Name;
            inValue.Description = Description;
            inValue.Tasks = Tasks;
            C1.Win.ImportServices.ReportingService4.SetRolePropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetRoleProperties(inValue);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member forwarding to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetRoleProperties(C1.Win.ImportServices.ReportingService4.SetRolePropertiesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetRoleProperties(request, callback, asyncState);
        }

        /// <summary>
        /// Asynchronous start of the role update. The result must go to EndSetRoleProperties.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetRoleProperties(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetRolePropertiesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetRolePropertiesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Name = Name;
            inValue.Description = Description;
            inValue.Tasks = Tasks;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetRoleProperties(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member that completes the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetRolePropertiesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetRoleProperties(System.IAsyncResult result) {
            return base.Channel.EndSetRoleProperties(result);
        }

        /// <summary>
        /// Returns the ServerInfoHeader of the update response, the only output this operation has.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetRoleProperties(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetRolePropertiesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetRoleProperties(result);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Same index mapping as the CreateRole adapter: 0 BatchHeader, 1 Name, 2 Description, 3
        /// Tasks. The two string slots are not distinguished by type, so their order must match
        /// SetRolePropertiesAsync exactly.
        /// </summary>
        private System.IAsyncResult OnBeginSetRoleProperties(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            string Name = ((string)(inValues[1]));
            string Description = ((string)(inValues[2]));
            C1.Win.ImportServices.ReportingService4.Task[] Tasks = ((C1.Win.ImportServices.ReportingService4.Task[])(inValues[3]));
            return this.BeginSetRoleProperties(BatchHeader, Name, Description, Tasks, callback, asyncState);
        }

        /// <summary>
        /// Puts the single header at Results[0].
        /// </summary>
        private object[] OnEndSetRoleProperties(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetRoleProperties(result);
            return new object[] {
                    retVal};
        }

        /// <summary>
        /// Forwards the update outcome to SetRolePropertiesCompleted if it is subscribed.
        /// </summary>
        private void OnSetRolePropertiesCompleted(object state) {
            if ((this.SetRolePropertiesCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetRolePropertiesCompleted(this, new SetRolePropertiesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void SetRolePropertiesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks) {
            this.SetRolePropertiesAsync(BatchHeader, Name, Description, Tasks, null);
        }

        /// <summary>
        /// Lazily caches the SetRoleProperties delegates, then passes the four arguments in adapter
        /// order to InvokeAsync.
        /// </summary>
        public void SetRolePropertiesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, string Name, string Description, C1.Win.ImportServices.ReportingService4.Task[] Tasks, object userState) {
            if ((this.onBeginSetRolePropertiesDelegate == null)) {
                this.onBeginSetRolePropertiesDelegate = new BeginOperationDelegate(this.OnBeginSetRoleProperties);
            }
            if ((this.onEndSetRolePropertiesDelegate == null)) {
                this.onEndSetRolePropertiesDelegate = new EndOperationDelegate(this.OnEndSetRoleProperties);
            }
            if ((this.onSetRolePropertiesCompletedDelegate == null)) {
                this.onSetRolePropertiesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetRolePropertiesCompleted);
            }
            base.InvokeAsync(this.onBeginSetRolePropertiesDelegate, new object[] {
                        BatchHeader,
                        Name,
                        Description,
                        Tasks}, this.onEndSetRolePropertiesDelegate, this.onSetRolePropertiesCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit member that sends a GetSystemPoliciesRequest on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetSystemPoliciesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.GetSystemPolicies(C1.Win.ImportServices.ReportingService4.GetSystemPoliciesRequest request) {
            return base.Channel.GetSystemPolicies(request);
        }

        /// <summary>
        /// The request is sent with no fields set, since this call takes no input. Policies is
        /// filled from the response as received, and the header is returned.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader GetSystemPolicies(out C1.Win.ImportServices.ReportingService4.Policy[] Policies) {
            C1.Win.ImportServices.ReportingService4.GetSystemPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetSystemPoliciesRequest();
            C1.Win.ImportServices.ReportingService4.GetSystemPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).GetSystemPolicies(inValue);
            Policies = retVal.Policies;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member forwarding to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginGetSystemPolicies(C1.Win.ImportServices.ReportingService4.GetSystemPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginGetSystemPolicies(request, callback, asyncState);
        }

        /// <summary>
        /// Starts the policy read with an empty request. Complete it through EndGetSystemPolicies.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginGetSystemPolicies(System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.GetSystemPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.GetSystemPoliciesRequest();
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginGetSystemPolicies(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member that completes the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.GetSystemPoliciesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndGetSystemPolicies(System.IAsyncResult result) {
            return base.Channel.EndGetSystemPolicies(result);
        }

        /// <summary>
        /// Unpacks the Policies array and returns the header, matching the synchronous form.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndGetSystemPolicies(System.IAsyncResult result, out C1.Win.ImportServices.ReportingService4.Policy[] Policies) {
            C1.Win.ImportServices.ReportingService4.GetSystemPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndGetSystemPolicies(result);
            Policies = retVal.Policies;
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Ignores inValues entirely, which is what lets GetSystemPoliciesAsync pass null instead
        /// of an argument array.
        /// </summary>
        private System.IAsyncResult OnBeginGetSystemPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            return this.BeginGetSystemPolicies(callback, asyncState);
        }

        /// <summary>
        /// Results is laid out as [Policies, ServerInfoHeader], so the header is at index 1.
        /// </summary>
        private object[] OnEndGetSystemPolicies(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.Policy[] Policies = base.GetDefaultValueForInitialization<C1.Win.ImportServices.ReportingService4.Policy[]>();
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndGetSystemPolicies(result, out Policies);
            return new object[] {
                    Policies,
                    retVal};
        }

        /// <summary>
        /// Raises GetSystemPoliciesCompleted when a handler is attached, wrapping the two-element
        /// result array.
        /// </summary>
        private void OnGetSystemPoliciesCompleted(object state) {
            if ((this.GetSystemPoliciesCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.GetSystemPoliciesCompleted(this, new GetSystemPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void GetSystemPoliciesAsync() {
            this.GetSystemPoliciesAsync(null);
        }

        /// <summary>
        /// Lazily creates the GetSystemPolicies delegates on first use and reuses them on later
        /// calls.
        /// </summary>
        public void GetSystemPoliciesAsync(object userState) {
            if ((this.onBeginGetSystemPoliciesDelegate == null)) {
                this.onBeginGetSystemPoliciesDelegate = new BeginOperationDelegate(this.OnBeginGetSystemPolicies);
            }
            if ((this.onEndGetSystemPoliciesDelegate == null)) {
                this.onEndGetSystemPoliciesDelegate = new EndOperationDelegate(this.OnEndGetSystemPolicies);
            }
            if ((this.onGetSystemPoliciesCompletedDelegate == null)) {
                this.onGetSystemPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnGetSystemPoliciesCompleted);
            }
            // A null inValues is passed because the Begin adapter reads nothing from it. Any
            // future input to this operation would need both this argument and
            // OnBeginGetSystemPolicies changed together.
            base.InvokeAsync(this.onBeginGetSystemPoliciesDelegate, null, this.onEndGetSystemPoliciesDelegate, this.onGetSystemPoliciesCompletedDelegate, userState);
        }

        /// <summary>
        /// Explicit member that sends a SetSystemPoliciesRequest on the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetSystemPoliciesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.SetSystemPolicies(C1.Win.ImportServices.ReportingService4.SetSystemPoliciesRequest request) {
            return base.Channel.SetSystemPolicies(request);
        }

        /// <summary>
        /// Synchronous write of the given Policies array under the supplied BatchHeader. The array
        /// is placed in the request unchanged and only the header comes back.
        /// </summary>
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader SetSystemPolicies(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.Policy[] Policies) {
            C1.Win.ImportServices.ReportingService4.SetSystemPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetSystemPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Policies = Policies;
            C1.Win.ImportServices.ReportingService4.SetSystemPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).SetSystemPolicies(inValue);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Explicit Begin member forwarding to the channel.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        System.IAsyncResult C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.BeginSetSystemPolicies(C1.Win.ImportServices.ReportingService4.SetSystemPoliciesRequest request, System.AsyncCallback callback, object asyncState) {
            return base.Channel.BeginSetSystemPolicies(request, callback, asyncState);
        }

        /// <summary>
        /// Asynchronous start of the policy write with the same two-field request. Finish it with
        /// EndSetSystemPolicies.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public System.IAsyncResult BeginSetSystemPolicies(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.Policy[] Policies, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.SetSystemPoliciesRequest inValue = new C1.Win.ImportServices.ReportingService4.SetSystemPoliciesRequest();
            inValue.BatchHeader = BatchHeader;
            inValue.Policies = Policies;
            return ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).BeginSetSystemPolicies(inValue, callback, asyncState);
        }

        /// <summary>
        /// Explicit End member that completes the channel call.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        C1.Win.ImportServices.ReportingService4.SetSystemPoliciesResponse C1.Win.ImportServices.ReportingService4.ReportingService2005Soap.EndSetSystemPolicies(System.IAsyncResult result) {
            return base.Channel.EndSetSystemPolicies(result);
        }

        /// <summary>
        /// Returns the ServerInfoHeader from the write response.
        /// </summary>
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        public C1.Win.ImportServices.ReportingService4.ServerInfoHeader EndSetSystemPolicies(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.SetSystemPoliciesResponse retVal = ((C1.Win.ImportServices.ReportingService4.ReportingService2005Soap)(this)).EndSetSystemPolicies(result);
            return retVal.ServerInfoHeader;
        }

        /// <summary>
        /// Reads BatchHeader at index 0 and Policies at index 1, the order SetSystemPoliciesAsync
        /// builds.
        /// </summary>
        private System.IAsyncResult OnBeginSetSystemPolicies(object[] inValues, System.AsyncCallback callback, object asyncState) {
            C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader = ((C1.Win.ImportServices.ReportingService4.BatchHeader)(inValues[0]));
            C1.Win.ImportServices.ReportingService4.Policy[] Policies = ((C1.Win.ImportServices.ReportingService4.Policy[])(inValues[1]));
            return this.BeginSetSystemPolicies(BatchHeader, Policies, callback, asyncState);
        }

        /// <summary>
        /// Wraps the single header as Results[0].
        /// </summary>
        private object[] OnEndSetSystemPolicies(System.IAsyncResult result) {
            C1.Win.ImportServices.ReportingService4.ServerInfoHeader retVal = this.EndSetSystemPolicies(result);
            return new object[] {
                    retVal};
        }

        /// <summary>
        /// Forwards the outcome to SetSystemPoliciesCompleted when it has a subscriber. Errors
        /// arrive in the args rather than as exceptions.
        /// </summary>
        private void OnSetSystemPoliciesCompleted(object state) {
            if ((this.SetSystemPoliciesCompleted != null)) {
                System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs e = ((System.ServiceModel.ClientBase<C1.Win.ImportServices.ReportingService4.ReportingService2005Soap>.InvokeAsyncCompletedEventArgs)(state));
                this.SetSystemPoliciesCompleted(this, new SetSystemPoliciesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState));
            }
        }

        /// <summary>
        /// Overload that passes a null user state.
        /// </summary>
        public void SetSystemPoliciesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.Policy[] Policies) {
            this.SetSystemPoliciesAsync(BatchHeader, Policies, null);
        }

        /// <summary>
        /// Lazily caches the SetSystemPolicies delegates and starts the call with BatchHeader and
        /// Policies boxed in adapter order.
        /// </summary>
        public void SetSystemPoliciesAsync(C1.Win.ImportServices.ReportingService4.BatchHeader BatchHeader, C1.Win.ImportServices.ReportingService4.Policy[] Policies, object userState) {
            if ((this.onBeginSetSystemPoliciesDelegate == null)) {
                this.onBeginSetSystemPoliciesDelegate = new BeginOperationDelegate(this.OnBeginSetSystemPolicies);
            }
            if ((this.onEndSetSystemPoliciesDelegate == null)) {
                this.onEndSetSystemPoliciesDelegate = new EndOperationDelegate(this.OnEndSetSystemPolicies);
            }
            if ((this.onSetSystemPoliciesCompletedDelegate == null)) {
                this.onSetSystemPoliciesCompletedDelegate = new System.Threading.SendOrPostCallback(this.OnSetSystemPoliciesCompleted);
            }
            base.InvokeAsync(this.onBeginSetSystemPoliciesDelegate, new object[] {
                        BatchHeader,
                        Policies}, this.onEndSetSystemPoliciesDelegate, this.onSetSystemPoliciesCompletedDelegate, userState);
        }
    }
}
