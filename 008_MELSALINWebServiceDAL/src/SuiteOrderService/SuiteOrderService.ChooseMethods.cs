/*
 * Sends named remote SOAP operations with one string argument each and hands back their replies.
 * The operations fall into three groups by name prefix: SuiteOrderChoose, SuiteOrderChooseDetail
 * and SuiteOrderChooseTwiceConsume. For most operations a blocking method marked with a
 * document/literal SOAP attribute calls Invoke and unboxes the first reply element. Async
 * overloads call InvokeAsync and route completion through a SendOrPostCallback field to a private
 * handler, which rewraps the base event data and raises a per-operation event. Each callback field
 * is created on first use and kept on the proxy instance, so one delegate serves every later call
 * of that operation.
 */
using System.ComponentModel;
using System.Threading;
using System.Web.Services;
using System.Web.Services.Description;
using System.Web.Services.Protocols;

namespace MELSALIN.WebServiceDAL.SuiteOrderService
{
    public partial class SuiteOrderService : SoapHttpClientProtocol
    {
        /// <summary>
        /// Starts a non-blocking GetModel request keyed by ServiceID. userState identifies this
        /// call, both in the completion event and for the base class's per-call cancellation. Two
        /// calls outstanding at once with the same non-null userState are rejected by the base
        /// protocol.
        /// </summary>
        public void SuiteOrderChoose_GetModelAsync(string ServiceID, object userState)
        {
            // The delegate is built only once per proxy instance. Later calls find the field set
            // and reuse the same callback, so repeated calls do not allocate a new delegate each
            // time.
            if (this.SuiteOrderChoose_GetModelOperationCompleted == null)
            {
                // Binds the instance handler, so completion reaches this proxy's event rather than
                // a static one.
                this.SuiteOrderChoose_GetModelOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChoose_GetModelOperationCompleted);
            }
            // The operation name passed here must match the name of a method that carries the
            // SoapDocumentMethod attribute. The base class looks that method up by name to build
            // the message, so renaming the synchronous method breaks this call.
            this.InvokeAsync("SuiteOrderChoose_GetModel", new object[] { ServiceID }, this.SuiteOrderChoose_GetModelOperationCompleted, userState);
        }

        /// <summary>
        /// Runs when the base protocol posts the completed call back through the synchronization
        /// context captured when InvokeAsync was called. For a caller on a UI thread, that means
        /// the handler runs on that thread.
        /// </summary>
        private void OnSuiteOrderChoose_GetModelOperationCompleted(object arg)
        {
            // With no subscribers the reply is dropped. A server fault or transport error is
            // dropped as well, because errors are reported only through the event args.
            if (this.SuiteOrderChoose_GetModelCompleted != null)
            {
                // The base protocol always passes InvokeCompletedEventArgs to this callback, so
                // the cast is fixed by how the callback was registered above.
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                // Results, Error, Cancelled and UserState are copied as-is. Reading the typed
                // result out of Results is left to the event-args type.
                this.SuiteOrderChoose_GetModelCompleted(this, new SuiteOrderChoose_GetModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Document/literal with Wrapped style: the strWhere parameter is sent inside a request
        /// element named after the operation, and the reply is read from a matching response
        /// element. Both elements use the namespace given here.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChoose_GetDataSet", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChoose_GetDataSet(string strWhere)
        {
            // Blocks until the server replies. A SOAP fault comes back as an exception from
            // Invoke, so no result is read in that case.
            object[] results = this.Invoke("SuiteOrderChoose_GetDataSet", new object[] { strWhere });
            // The wrapped response has one return element, so index 0 holds it. A null element
            // casts to a null string without error.
            return (string)results[0];
        }

        /// <summary>
        /// Passes null userState, so calls made through this overload cannot be told apart or
        /// cancelled one by one.
        /// </summary>
        public void SuiteOrderChoose_GetDataSetAsync(string strWhere)
        {
            // Delegates to the two-argument overload, so both paths share one lazily created
            // callback.
            this.SuiteOrderChoose_GetDataSetAsync(strWhere, null);
        }

        /// <summary>
        /// Same shape as every Async overload in this file: it makes sure the callback exists, then
        /// queues the request without waiting for the reply.
        /// </summary>
        public void SuiteOrderChoose_GetDataSetAsync(string strWhere, object userState)
        {
            // The check-then-assign is not locked, but a second assignment would only replace the
            // delegate with an equal one.
            if (this.SuiteOrderChoose_GetDataSetOperationCompleted == null)
            {
                this.SuiteOrderChoose_GetDataSetOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChoose_GetDataSetOperationCompleted);
            }
            // Returns as soon as the request is queued. The reply arrives later through
            // OnSuiteOrderChoose_GetDataSetOperationCompleted.
            this.InvokeAsync("SuiteOrderChoose_GetDataSet", new object[] { strWhere }, this.SuiteOrderChoose_GetDataSetOperationCompleted, userState);
        }

        /// <summary>
        /// Turns the generic completion into the GetDataSet-specific event that subscribers listen
        /// to.
        /// </summary>
        private void OnSuiteOrderChoose_GetDataSetOperationCompleted(object arg)
        {
            // Raising is skipped when nothing subscribed, and then the reply is lost.
            if (this.SuiteOrderChoose_GetDataSetCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                // Results is handed over unread, so a failed call still reaches subscribers
                // through Error instead of throwing here.
                this.SuiteOrderChoose_GetDataSetCompleted(this, new SuiteOrderChoose_GetDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// The request is wrapped the same way as GetDataSet. Only the operation name differs, so
        /// the server tells the two apart by that name alone.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChoose_GetList", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChoose_GetList(string strWhere)
        {
            // strWhere is sent as given, with no checks on the client side. An empty or null
            // string is sent to the server unchanged.
            object[] results = this.Invoke("SuiteOrderChoose_GetList", new object[] { strWhere });
            return (string)results[0];
        }

        /// <summary>
        /// Convenience overload with null userState.
        /// </summary>
        public void SuiteOrderChoose_GetListAsync(string strWhere)
        {
            this.SuiteOrderChoose_GetListAsync(strWhere, null);
        }

        /// <summary>
        /// Each operation has its own callback field and handler, so completions of different
        /// operations never share an event.
        /// </summary>
        public void SuiteOrderChoose_GetListAsync(string strWhere, object userState)
        {
            if (this.SuiteOrderChoose_GetListOperationCompleted == null)
            {
                this.SuiteOrderChoose_GetListOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChoose_GetListOperationCompleted);
            }
            // The request runs on a background path owned by the base protocol. This method does
            // not wait for it.
            this.InvokeAsync("SuiteOrderChoose_GetList", new object[] { strWhere }, this.SuiteOrderChoose_GetListOperationCompleted, userState);
        }

        /// <summary>
        /// Rewraps the base completion data into the GetList event type before raising.
        /// </summary>
        private void OnSuiteOrderChoose_GetListOperationCompleted(object arg)
        {
            if (this.SuiteOrderChoose_GetListCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChoose_GetListCompleted(this, new SuiteOrderChoose_GetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// View variants use their own operation names, and the server picks what to do by that
        /// name.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChoose_GetViewDataSet", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChoose_GetViewDataSet(string strWhere)
        {
            // Synchronous call; a transport or SOAP failure comes out of this line as an
            // exception.
            object[] results = this.Invoke("SuiteOrderChoose_GetViewDataSet", new object[] { strWhere });
            return (string)results[0];
        }

        /// <summary>
        /// Forwards with null userState, so a caller who needs to cancel should use the other
        /// overload.
        /// </summary>
        public void SuiteOrderChoose_GetViewDataSetAsync(string strWhere)
        {
            this.SuiteOrderChoose_GetViewDataSetAsync(strWhere, null);
        }

        /// <summary>
        /// Builds the callback once, then queues the GetViewDataSet request.
        /// </summary>
        public void SuiteOrderChoose_GetViewDataSetAsync(string strWhere, object userState)
        {
            if (this.SuiteOrderChoose_GetViewDataSetOperationCompleted == null)
            {
                this.SuiteOrderChoose_GetViewDataSetOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChoose_GetViewDataSetOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChoose_GetViewDataSet", new object[] { strWhere }, this.SuiteOrderChoose_GetViewDataSetOperationCompleted, userState);
        }

        /// <summary>
        /// Called back by the base protocol after the GetViewDataSet call ends, whether it
        /// succeeded, failed or was cancelled.
        /// </summary>
        private void OnSuiteOrderChoose_GetViewDataSetOperationCompleted(object arg)
        {
            if (this.SuiteOrderChoose_GetViewDataSetCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChoose_GetViewDataSetCompleted(this, new SuiteOrderChoose_GetViewDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Same wrapped document/literal binding as the other list operations.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChoose_GetViewList", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChoose_GetViewList(string strWhere)
        {
            // One string argument goes into the request array, in the order of the server method's
            // parameters.
            object[] results = this.Invoke("SuiteOrderChoose_GetViewList", new object[] { strWhere });
            return (string)results[0];
        }

        public void SuiteOrderChoose_GetViewListAsync(string strWhere)
        {
            this.SuiteOrderChoose_GetViewListAsync(strWhere, null);
        }

        /// <summary>
        /// Same lazy-callback-then-queue sequence as the other Async overloads.
        /// </summary>
        public void SuiteOrderChoose_GetViewListAsync(string strWhere, object userState)
        {
            if (this.SuiteOrderChoose_GetViewListOperationCompleted == null)
            {
                this.SuiteOrderChoose_GetViewListOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChoose_GetViewListOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChoose_GetViewList", new object[] { strWhere }, this.SuiteOrderChoose_GetViewListOperationCompleted, userState);
        }

        /// <summary>
        /// Raises SuiteOrderChoose_GetViewListCompleted only when it has at least one subscriber.
        /// </summary>
        private void OnSuiteOrderChoose_GetViewListOperationCompleted(object arg)
        {
            if (this.SuiteOrderChoose_GetViewListCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChoose_GetViewListCompleted(this, new SuiteOrderChoose_GetViewListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Returns a bool, unlike the string-returning queries, so the reply element must hold a
        /// boolean value.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_Exists", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public bool SuiteOrderChooseDetail_Exists(string ID)
        {
            // ID is passed through unchanged as the only parameter.
            object[] results = this.Invoke("SuiteOrderChooseDetail_Exists", new object[] { ID });
            // Unboxing needs the first element to be a boxed bool; a null element would make the
            // cast throw.
            return (bool)results[0];
        }

        /// <summary>
        /// Forwards with null userState to the full overload.
        /// </summary>
        public void SuiteOrderChooseDetail_ExistsAsync(string ID)
        {
            this.SuiteOrderChooseDetail_ExistsAsync(ID, null);
        }

        /// <summary>
        /// Queues the Exists check; the boolean result is delivered later through the Exists
        /// completion event.
        /// </summary>
        public void SuiteOrderChooseDetail_ExistsAsync(string ID, object userState)
        {
            if (this.SuiteOrderChooseDetail_ExistsOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_ExistsOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_ExistsOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_Exists", new object[] { ID }, this.SuiteOrderChooseDetail_ExistsOperationCompleted, userState);
        }

        /// <summary>
        /// Rewraps the result so subscribers read the boolean from the typed event args.
        /// </summary>
        private void OnSuiteOrderChooseDetail_ExistsOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_ExistsCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                // The Results array is passed unread, so the unboxing happens inside the
                // event-args type.
                this.SuiteOrderChooseDetail_ExistsCompleted(this, new SuiteOrderChooseDetail_ExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// A void operation: the response element carries no return value.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_Add", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public void SuiteOrderChooseDetail_Add(string model)
        {
            // The result array is ignored because there is nothing to read. Success means only
            // that no exception was thrown.
            this.Invoke("SuiteOrderChooseDetail_Add", new object[] { model });
        }

        /// <summary>
        /// Null userState overload.
        /// </summary>
        public void SuiteOrderChooseDetail_AddAsync(string model)
        {
            this.SuiteOrderChooseDetail_AddAsync(model, null);
        }

        /// <summary>
        /// Queues the Add request. model is a caller-built string and is sent without any
        /// processing here.
        /// </summary>
        public void SuiteOrderChooseDetail_AddAsync(string model, object userState)
        {
            if (this.SuiteOrderChooseDetail_AddOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_AddOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_AddOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_Add", new object[] { model }, this.SuiteOrderChooseDetail_AddOperationCompleted, userState);
        }

        /// <summary>
        /// Void operations complete with plain AsyncCompletedEventArgs, because there is no result
        /// to carry.
        /// </summary>
        private void OnSuiteOrderChooseDetail_AddOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_AddCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                // Results is dropped on purpose; only Error, Cancelled and UserState matter for a
                // call with no return value.
                this.SuiteOrderChooseDetail_AddCompleted(this, new AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Also void, with the same wrapping as Add under its own operation name.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_Update", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public void SuiteOrderChooseDetail_Update(string model)
        {
            // Blocking call; the only outcome it reports is whether an exception is thrown.
            this.Invoke("SuiteOrderChooseDetail_Update", new object[] { model });
        }

        public void SuiteOrderChooseDetail_UpdateAsync(string model)
        {
            this.SuiteOrderChooseDetail_UpdateAsync(model, null);
        }

        /// <summary>
        /// Same sequence as AddAsync, but with its own callback field.
        /// </summary>
        public void SuiteOrderChooseDetail_UpdateAsync(string model, object userState)
        {
            if (this.SuiteOrderChooseDetail_UpdateOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_UpdateOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_UpdateOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_Update", new object[] { model }, this.SuiteOrderChooseDetail_UpdateOperationCompleted, userState);
        }

        /// <summary>
        /// Completion for Update carries no result, only error and cancellation state.
        /// </summary>
        private void OnSuiteOrderChooseDetail_UpdateOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_UpdateCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                // AsyncCompletedEventArgs exposes Error, so subscribers must check it to learn
                // whether the update failed.
                this.SuiteOrderChooseDetail_UpdateCompleted(this, new AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Delete takes an ID string instead of a model string.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_Delete", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public void SuiteOrderChooseDetail_Delete(string ID)
        {
            // A void call; an ID the server does not know does not produce a client-side error
            // here.
            this.Invoke("SuiteOrderChooseDetail_Delete", new object[] { ID });
        }

        public void SuiteOrderChooseDetail_DeleteAsync(string ID)
        {
            this.SuiteOrderChooseDetail_DeleteAsync(ID, null);
        }

        /// <summary>
        /// Queues Delete and returns at once.
        /// </summary>
        public void SuiteOrderChooseDetail_DeleteAsync(string ID, object userState)
        {
            if (this.SuiteOrderChooseDetail_DeleteOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_DeleteOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_DeleteOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_Delete", new object[] { ID }, this.SuiteOrderChooseDetail_DeleteOperationCompleted, userState);
        }

        /// <summary>
        /// Reports Delete completion with no payload.
        /// </summary>
        private void OnSuiteOrderChooseDetail_DeleteOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_DeleteCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                // Raised only when subscribed; with no handler a failed delete goes unnoticed.
                this.SuiteOrderChooseDetail_DeleteCompleted(this, new AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Returns the record for ID as a string; any parsing is up to the caller.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_GetModel", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChooseDetail_GetModel(string ID)
        {
            // The ID travels as the single wrapped parameter.
            object[] results = this.Invoke("SuiteOrderChooseDetail_GetModel", new object[] { ID });
            return (string)results[0];
        }

        public void SuiteOrderChooseDetail_GetModelAsync(string ID)
        {
            this.SuiteOrderChooseDetail_GetModelAsync(ID, null);
        }

        /// <summary>
        /// Lazily builds the Detail GetModel callback, then queues the call.
        /// </summary>
        public void SuiteOrderChooseDetail_GetModelAsync(string ID, object userState)
        {
            if (this.SuiteOrderChooseDetail_GetModelOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_GetModelOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_GetModelOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_GetModel", new object[] { ID }, this.SuiteOrderChooseDetail_GetModelOperationCompleted, userState);
        }

        /// <summary>
        /// Wraps Detail GetModel results for its own event.
        /// </summary>
        private void OnSuiteOrderChooseDetail_GetModelOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_GetModelCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseDetail_GetModelCompleted(this, new SuiteOrderChooseDetail_GetModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Detail-level GetDataSet, keyed by the strWhere filter string.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_GetDataSet", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChooseDetail_GetDataSet(string strWhere)
        {
            // Synchronous round trip; the string reply comes from element 0.
            object[] results = this.Invoke("SuiteOrderChooseDetail_GetDataSet", new object[] { strWhere });
            return (string)results[0];
        }

        public void SuiteOrderChooseDetail_GetDataSetAsync(string strWhere)
        {
            this.SuiteOrderChooseDetail_GetDataSetAsync(strWhere, null);
        }

        /// <summary>
        /// Same sequence as the other query Async overloads.
        /// </summary>
        public void SuiteOrderChooseDetail_GetDataSetAsync(string strWhere, object userState)
        {
            if (this.SuiteOrderChooseDetail_GetDataSetOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_GetDataSetOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_GetDataSetOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_GetDataSet", new object[] { strWhere }, this.SuiteOrderChooseDetail_GetDataSetOperationCompleted, userState);
        }

        /// <summary>
        /// Converts the base completion into the Detail GetDataSet event args.
        /// </summary>
        private void OnSuiteOrderChooseDetail_GetDataSetOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_GetDataSetCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseDetail_GetDataSetCompleted(this, new SuiteOrderChooseDetail_GetDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Detail list query; it differs from GetDataSet only by operation name.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseDetail_GetList", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChooseDetail_GetList(string strWhere)
        {
            // Invoke throws on failure, so a caller sees either a string result or an exception.
            object[] results = this.Invoke("SuiteOrderChooseDetail_GetList", new object[] { strWhere });
            return (string)results[0];
        }

        public void SuiteOrderChooseDetail_GetListAsync(string strWhere)
        {
            this.SuiteOrderChooseDetail_GetListAsync(strWhere, null);
        }

        /// <summary>
        /// Queues the Detail GetList call with the caller's state token.
        /// </summary>
        public void SuiteOrderChooseDetail_GetListAsync(string strWhere, object userState)
        {
            if (this.SuiteOrderChooseDetail_GetListOperationCompleted == null)
            {
                this.SuiteOrderChooseDetail_GetListOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseDetail_GetListOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseDetail_GetList", new object[] { strWhere }, this.SuiteOrderChooseDetail_GetListOperationCompleted, userState);
        }

        /// <summary>
        /// Raises the Detail GetList event when there are subscribers.
        /// </summary>
        private void OnSuiteOrderChooseDetail_GetListOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseDetail_GetListCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseDetail_GetListCompleted(this, new SuiteOrderChooseDetail_GetListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Existence check for the TwiceConsume group, returning a bool like the Detail Exists
        /// call.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseTwiceConsume_Exists", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public bool SuiteOrderChooseTwiceConsume_Exists(string ID)
        {
            // The request carries only the ID string.
            object[] results = this.Invoke("SuiteOrderChooseTwiceConsume_Exists", new object[] { ID });
            return (bool)results[0];
        }

        public void SuiteOrderChooseTwiceConsume_ExistsAsync(string ID)
        {
            this.SuiteOrderChooseTwiceConsume_ExistsAsync(ID, null);
        }

        /// <summary>
        /// Queues the TwiceConsume Exists call; the result arrives through its own completion
        /// event.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_ExistsAsync(string ID, object userState)
        {
            if (this.SuiteOrderChooseTwiceConsume_ExistsOperationCompleted == null)
            {
                this.SuiteOrderChooseTwiceConsume_ExistsOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseTwiceConsume_ExistsOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseTwiceConsume_Exists", new object[] { ID }, this.SuiteOrderChooseTwiceConsume_ExistsOperationCompleted, userState);
        }

        /// <summary>
        /// Rewraps the boolean result for the TwiceConsume Exists event.
        /// </summary>
        private void OnSuiteOrderChooseTwiceConsume_ExistsOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseTwiceConsume_ExistsCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseTwiceConsume_ExistsCompleted(this, new SuiteOrderChooseTwiceConsume_ExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Void add for the TwiceConsume group.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseTwiceConsume_Add", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public void SuiteOrderChooseTwiceConsume_Add(string model)
        {
            // Return data is discarded; failures surface as exceptions.
            this.Invoke("SuiteOrderChooseTwiceConsume_Add", new object[] { model });
        }

        public void SuiteOrderChooseTwiceConsume_AddAsync(string model)
        {
            this.SuiteOrderChooseTwiceConsume_AddAsync(model, null);
        }

        /// <summary>
        /// Builds the Add callback once, then queues the request.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_AddAsync(string model, object userState)
        {
            if (this.SuiteOrderChooseTwiceConsume_AddOperationCompleted == null)
            {
                this.SuiteOrderChooseTwiceConsume_AddOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseTwiceConsume_AddOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseTwiceConsume_Add", new object[] { model }, this.SuiteOrderChooseTwiceConsume_AddOperationCompleted, userState);
        }

        /// <summary>
        /// Reports completion without a result, using AsyncCompletedEventArgs.
        /// </summary>
        private void OnSuiteOrderChooseTwiceConsume_AddOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseTwiceConsume_AddCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseTwiceConsume_AddCompleted(this, new AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Void update for the TwiceConsume group.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseTwiceConsume_Update", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public void SuiteOrderChooseTwiceConsume_Update(string model)
        {
            // Blocks until the server confirms or throws.
            this.Invoke("SuiteOrderChooseTwiceConsume_Update", new object[] { model });
        }

        public void SuiteOrderChooseTwiceConsume_UpdateAsync(string model)
        {
            this.SuiteOrderChooseTwiceConsume_UpdateAsync(model, null);
        }

        /// <summary>
        /// Same lazy-callback pattern, keyed to its own field.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_UpdateAsync(string model, object userState)
        {
            if (this.SuiteOrderChooseTwiceConsume_UpdateOperationCompleted == null)
            {
                this.SuiteOrderChooseTwiceConsume_UpdateOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseTwiceConsume_UpdateOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseTwiceConsume_Update", new object[] { model }, this.SuiteOrderChooseTwiceConsume_UpdateOperationCompleted, userState);
        }

        /// <summary>
        /// Raises the Update event only if it has subscribers.
        /// </summary>
        private void OnSuiteOrderChooseTwiceConsume_UpdateOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseTwiceConsume_UpdateCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseTwiceConsume_UpdateCompleted(this, new AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Void delete by ID for the TwiceConsume group.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseTwiceConsume_Delete", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public void SuiteOrderChooseTwiceConsume_Delete(string ID)
        {
            // The outcome shows only as the presence or absence of an exception.
            this.Invoke("SuiteOrderChooseTwiceConsume_Delete", new object[] { ID });
        }

        public void SuiteOrderChooseTwiceConsume_DeleteAsync(string ID)
        {
            this.SuiteOrderChooseTwiceConsume_DeleteAsync(ID, null);
        }

        /// <summary>
        /// Queues the TwiceConsume Delete call.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_DeleteAsync(string ID, object userState)
        {
            if (this.SuiteOrderChooseTwiceConsume_DeleteOperationCompleted == null)
            {
                this.SuiteOrderChooseTwiceConsume_DeleteOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseTwiceConsume_DeleteOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseTwiceConsume_Delete", new object[] { ID }, this.SuiteOrderChooseTwiceConsume_DeleteOperationCompleted, userState);
        }

        /// <summary>
        /// Delete completion carries only error, cancellation and state.
        /// </summary>
        private void OnSuiteOrderChooseTwiceConsume_DeleteOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseTwiceConsume_DeleteCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseTwiceConsume_DeleteCompleted(this, new AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// Fetches one TwiceConsume record by ID as a string.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseTwiceConsume_GetModel", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChooseTwiceConsume_GetModel(string ID)
        {
            // The ID goes in as the single wrapped argument.
            object[] results = this.Invoke("SuiteOrderChooseTwiceConsume_GetModel", new object[] { ID });
            return (string)results[0];
        }

        public void SuiteOrderChooseTwiceConsume_GetModelAsync(string ID)
        {
            this.SuiteOrderChooseTwiceConsume_GetModelAsync(ID, null);
        }

        /// <summary>
        /// Lazily binds OnSuiteOrderChooseTwiceConsume_GetModelOperationCompleted, then queues the
        /// call.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_GetModelAsync(string ID, object userState)
        {
            if (this.SuiteOrderChooseTwiceConsume_GetModelOperationCompleted == null)
            {
                this.SuiteOrderChooseTwiceConsume_GetModelOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseTwiceConsume_GetModelOperationCompleted);
            }
            this.InvokeAsync("SuiteOrderChooseTwiceConsume_GetModel", new object[] { ID }, this.SuiteOrderChooseTwiceConsume_GetModelOperationCompleted, userState);
        }

        /// <summary>
        /// Turns the generic completion into the TwiceConsume GetModel event args.
        /// </summary>
        private void OnSuiteOrderChooseTwiceConsume_GetModelOperationCompleted(object arg)
        {
            if (this.SuiteOrderChooseTwiceConsume_GetModelCompleted != null)
            {
                InvokeCompletedEventArgs invokeArgs = (InvokeCompletedEventArgs)arg;
                this.SuiteOrderChooseTwiceConsume_GetModelCompleted(this, new SuiteOrderChooseTwiceConsume_GetModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <summary>
        /// TwiceConsume query keyed by the strWhere filter string.
        /// </summary>
        [SoapDocumentMethod("http://tempuri.org/SuiteOrderChooseTwiceConsume_GetDataSet", RequestNamespace = "http://tempuri.org/", ResponseNamespace = "http://tempuri.org/", Use = SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Wrapped)]
        public string SuiteOrderChooseTwiceConsume_GetDataSet(string strWhere)
        {
            // The synchronous call blocks the calling thread for the whole round trip.
            object[] results = this.Invoke("SuiteOrderChooseTwiceConsume_GetDataSet", new object[] { strWhere });
            return (string)results[0];
        }

        /// <summary>
        /// Null userState overload; calls made through it cannot be cancelled one by one.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_GetDataSetAsync(string strWhere)
        {
            this.SuiteOrderChooseTwiceConsume_GetDataSetAsync(strWhere, null);
        }

        /// <summary>
        /// Creates the callback on first use and reuses it afterwards.
        /// </summary>
        public void SuiteOrderChooseTwiceConsume_GetDataSetAsync(string strWhere, object userState)
        {
            if (this.SuiteOrderChooseTwiceConsume_GetDataSetOperationCompleted == null)
            {
                this.SuiteOrderChooseTwiceConsume_GetDataSetOperationCompleted = new SendOrPostCallback(this.OnSuiteOrderChooseTwiceConsume_GetDataSetOperationCompleted);
            }
            // Completion is routed through
            // SuiteOrderChooseTwiceConsume_GetDataSetOperationCompleted, which is assigned just
            // above.
            this.InvokeAsync("SuiteOrderChooseTwiceConsume_GetDataSet", new object[] { strWhere }, this.SuiteOrderChooseTwiceConsume_GetDataSetOperationCompleted, userState);
        }
    }
}
