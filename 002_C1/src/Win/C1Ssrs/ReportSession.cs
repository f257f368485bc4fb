/*
 * Wraps one report execution on a report server behind blocking, cancellable calls over two WCF
 * channel factories, one for the execution endpoint and one for the reporting-service endpoint.
 * SetConnectionOptions has to run before any server call, because it is what builds both
 * factories; without them every call fails at the null-channel check. Each server call opens a
 * fresh channel, starts the Begin half of a SOAP operation, waits for either its completion or the
 * cancellation token, and then finishes with the End half. Open loads a report, a drillthrough
 * target or an existing session and keeps its path, execution ID, prompted parameters and default
 * page layout, and the later calls send that execution ID back. The nested ReportFormat types turn
 * a page layout and page range into the DeviceInfo XML that the render calls send, and factory
 * creation, disposal and reads all happen under a lock on the session object.
 */
#region Imports
using System;
using System.Collections.Generic;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.Windows.Forms;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.Collections;
using C1.Win.ImportServices.ReportingService4;
using C1.Win.ImportServices.ReportExecution4;
using System.Threading;
using C1.Win.ImportServices;
using ReportingService4 = C1.Win.ImportServices.ReportingService4;
using ReportExecution4 = C1.Win.ImportServices.ReportExecution4;
#endregion

namespace C1.Win.C1Ssrs
{
    /// <summary>
    /// Report Session.
    /// </summary>
    public class ReportSession : ConnectionBase
    {
        #region fields

        /// <summary>
        /// Address last passed to an Open that completed. Reset sets it to null, and it is set
        /// again only at the very end of Open.
        /// </summary>
        ReportAddressBase _reportAddress;
        /// <summary>
        /// Server-side report path taken from the latest ExecutionInfo. RefreshParameters sends it
        /// to the server, and most calls put it into the SecurityException they build.
        /// </summary>
        string _reportPath;
        /// <summary>
        /// Execution ID of the server session. It goes into the ExecutionHeader of every call after
        /// Open, so all of those calls act on the same execution.
        /// </summary>
        string _executionID;
        /// <summary>
        /// Holds only the parameters whose Prompt is non-empty. RefreshParameters changes these
        /// objects in place, while ApplyParameterValues replaces the whole list.
        /// </summary>
        IList<ReportExecution4.ReportParameter> _parameters;
        /// <summary>
        /// Layout built from the report's page settings. GetContent and GetPageCount use it when
        /// the caller passes no layout.
        /// </summary>
        PageLayout _defaultPageLayout;

        /// <summary>
        /// Factory for the reporting-service endpoint; only RefreshParameters opens channels from
        /// it. SetConnectionOptions replaces it and Dispose releases it, both under lock(this).
        /// </summary>
        ChannelFactory<ReportingService2005SoapChannel> _reportingServiceFactory = null;
        /// <summary>
        /// Factory for the execution endpoint, used by every other server call. It is replaced and
        /// read under the same lock as the reporting-service factory.
        /// </summary>
        ChannelFactory<ReportExecutionServiceSoapChannel> _reportExecutionFactory = null;

        #endregion

        #region internal

        /// <summary>
        /// Clears everything left from the previous report before Open contacts the server. An Open
        /// that throws therefore leaves no path, execution ID, parameters or layout, instead of the
        /// old report's values.
        /// </summary>
        void Reset()
        {
            _reportAddress = null;
            _reportPath = null;
            _executionID = null;
            _parameters = null;
            _defaultPageLayout = null;
        }

        /// <summary>
        /// If the factory field is null, returns a wrapper whose Channel is null. Callers turn that
        /// into OperationCanceledException, or into a null result in GetDocumentMap. Holding the
        /// lock keeps SetConnectionOptions from replacing the field between the null check and the
        /// CreateChannel call.
        /// </summary>
        ChannelWrapper<ReportExecutionServiceSoapChannel> CreateReportExecution()
        {
            lock (this)
            {
                // dispose already done
                if (this._reportExecutionFactory == null)
                    return new ChannelWrapper<ReportExecutionServiceSoapChannel>(null); // invalid channel
                // create actual channel
                return new ChannelWrapper<ReportExecutionServiceSoapChannel>(CreateChannel(() => this._reportExecutionFactory));
            }
        }
        /// <summary>A channel of the factory; a factory disposed by an aborted channel (Mono) is made again.</summary>
        T CreateChannel<T>(Func<ChannelFactory<T>> factory)
        {
            // The factory comes in as a Func so the retry reads the field again.
            // SetConnectionOptions has just replaced both factories, and a factory instance
            // captured earlier would still be the disposed one.
            try
            {
                return factory().CreateChannel();
            }
            catch (ObjectDisposedException)
            {
                // Rebuilds both factories from the current server and options. This takes
                // lock(this) a second time, which works because Monitor locks are reentrant and
                // the calling create method already holds the lock on this thread.
                this.SetConnectionOptions(this.ReportServer, this.ConnectionOptions);
                // A second ObjectDisposedException is not caught here and goes up to the caller.
                return factory().CreateChannel();
            }
        }
        /// <summary>
        /// Same pattern as CreateReportExecution, but for the reporting-service factory used by
        /// RefreshParameters.
        /// </summary>
        ChannelWrapper<ReportingService2005SoapChannel> CreateReportingService()
        {
            lock (this)
            {
                // dispose already done
                if (this._reportingServiceFactory == null)
                    return new ChannelWrapper<ReportingService2005SoapChannel>(null); // invalid channel
                // create actual channel
                return new ChannelWrapper<ReportingService2005SoapChannel>(CreateChannel(() => this._reportingServiceFactory));
            }
        }

        /// <summary>
        /// Copies the server's execution state into the fields. Parameters without a prompt are
        /// dropped: a report with three parameters, one of them with an empty Prompt, leaves two in
        /// Parameters. The default layout always has one column with zero spacing, and margins and
        /// paper size are copied unchanged from ReportPageSettings.
        /// </summary>
        void SetExecutionInfo(ExecutionInfo executionInfo)
        {
            _reportPath = executionInfo.ReportPath;
            _executionID = executionInfo.ExecutionID;
            var parameters = new List<ReportExecution4.ReportParameter>();
            foreach (var p in executionInfo.Parameters)
            {
                // IsNullOrEmpty treats a null Prompt and an empty Prompt alike, so both kinds are
                // left out.
                if (!string.IsNullOrEmpty(p.Prompt))
                    parameters.Add(p);
            }
            _parameters = parameters;
            _defaultPageLayout = new PageLayout
            {
                Columns = 1,
                ColumnSpacing = 0,
                MarginLeft = executionInfo.ReportPageSettings.Margins.Left,
                MarginTop = executionInfo.ReportPageSettings.Margins.Top,
                MarginRight = executionInfo.ReportPageSettings.Margins.Right,
                MarginBottom = executionInfo.ReportPageSettings.Margins.Bottom,
                PageWidth = executionInfo.ReportPageSettings.PaperSize.Width,
                PageHeight = executionInfo.ReportPageSettings.PaperSize.Height,
            };

        }

        // convert parameters
        static public ReportingService4.ParameterValue FromExecutionParameter(ReportExecution4.ParameterValue value)
        {
            // Maps one execution-service value to the reporting-service type, one field at a time.
            // A null input gives null, not an empty value.
            if (value == null)
                return null;
            return new ReportingService4.ParameterValue()
            {
                Label = value.Label,
                Name = value.Name,
                Value = value.Value
            };
        }

        /// <summary>
        /// Converts a whole list for GetReportParametersRequest.Values. Null or empty input yields
        /// null rather than an empty array, and a null element stays null at the same index.
        /// </summary>
        static ReportingService4.ParameterValue[] FromExecutionParameters(IList<ReportExecution4.ParameterValue> values)
        {
            if (values == null || values.Count <= 0)
                return null;
            var result = new ReportingService4.ParameterValue[values.Count];
            for (int i = 0; i < values.Count; i++)
                result[i] = FromExecutionParameter(values[i]);
            return result;
        }

        /// <summary>
        /// Copies Label and Value into the execution-service type. Both a null array and a
        /// zero-length array return null, so callers cannot tell "no list" from "empty list".
        /// </summary>
        static public ReportExecution4.ValidValue[] FromValidValues(ReportingService4.ValidValue[] validValues)
        {
            if (validValues == null || validValues.Length == 0)
                return null;
            var result = new ReportExecution4.ValidValue[validValues.Length];
            for (int i = 0; i < result.Length; i++)
                result[i] = new ReportExecution4.ValidValue()
                {
                    Label = validValues[i].Label,
                    Value = validValues[i].Value
                };
            return result;
        }

        /// <summary>
        /// Builds a new execution-service parameter from a reporting-service one. State and Type
        /// are enum casts, which map by numeric value, so the two proxy enums must keep the same
        /// numbers. DefaultValues and Dependencies are assigned directly, and ValidValues is the
        /// only member that gets converted.
        /// </summary>
        static public ReportExecution4.ReportParameter ToExecutionParameter(ReportingService4.ReportParameter value)
        {
            if (value == null)
                return null;
            return new ReportExecution4.ReportParameter()
            {
                AllowBlank = value.AllowBlank,
                AllowBlankSpecified = value.AllowBlankSpecified,
                DefaultValues = value.DefaultValues,
                DefaultValuesQueryBased = value.DefaultValuesQueryBased,
                DefaultValuesQueryBasedSpecified = value.DefaultValuesQueryBasedSpecified,
                Dependencies = value.Dependencies,
                ErrorMessage = value.ErrorMessage,
                MultiValue = value.MultiValue,
                MultiValueSpecified = value.MultiValueSpecified,
                Name = value.Name,
                Nullable = value.Nullable,
                NullableSpecified = value.NullableSpecified,
                Prompt = value.Prompt,
                PromptUser = value.PromptUser,
                PromptUserSpecified = value.PromptUserSpecified,
                QueryParameter = value.QueryParameter,
                QueryParameterSpecified = value.QueryParameterSpecified,
                State = (ReportExecution4.ParameterStateEnum)value.State,
                StateSpecified = value.StateSpecified,
                Type = (ReportExecution4.ParameterTypeEnum)value.Type,
                TypeSpecified = value.TypeSpecified,
                ValidValues = FromValidValues(value.ValidValues),
                ValidValuesQueryBased = value.ValidValuesQueryBased,
                ValidValuesQueryBasedSpecified = value.ValidValuesQueryBasedSpecified,

            };
        }

        /// <summary>
        /// Array form of ToExecutionParameter. Null or empty input returns null, and each element
        /// is converted into the same index.
        /// </summary>
        static public ReportExecution4.ReportParameter[] ToExecutionParameters(ReportingService4.ReportParameter[] values)
        {
            if (values == null || values.Length == 0)
                return null;
            var result = new ReportExecution4.ReportParameter[values.Length];
            for (int i = 0; i < values.Length; i++)
                result[i] = ToExecutionParameter(values[i]);
            return result;
        }

        #endregion

        #region ConnectionBase

        /// <summary>
        /// Releases resources.
        /// </summary>
        public override void Dispose()
        {
            // Both factories are released under the lock that the create methods take, so no
            // channel is created from a factory while it is being disposed.
            lock (this)
            {
                DisposeFactory(ref _reportingServiceFactory);
                DisposeFactory(ref _reportExecutionFactory);
            }
        }
        /// <summary>
        /// Sets connection options.
        /// </summary>
        /// <param name="reportServer">Report server URL.</param>
        /// <param name="connectionOptions">Connection options.</param>
        public override void SetConnectionOptions(string reportServer, ConnectionOptions connectionOptions)
        {
            // The base class receives the new server and options first; only then are the
            // factories rebuilt.
            base.SetConnectionOptions(reportServer, connectionOptions);

            lock (this)
            {
                // The old factories are disposed before the new ones are built. Channels already
                // created from them are not touched here.
                DisposeFactory(ref _reportingServiceFactory);
                DisposeFactory(ref _reportExecutionFactory);

                // A single binding object is shared by both factories, so both endpoints use the
                // same binding settings.
                System.ServiceModel.Channels.Binding binding = CreateBinding();

                // Each endpoint address is the server URL combined with a fixed service path.
                // Credentials are set on each factory right after it is built, before any channel
                // is created from it.
                _reportingServiceFactory = new ChannelFactory<ReportingService2005SoapChannel>(binding, new EndpointAddress(Combine(reportServer, c_ReportingService)));
                this.SetupClientCredentials(this._reportingServiceFactory.Credentials);

                _reportExecutionFactory = new ChannelFactory<ReportExecutionServiceSoapChannel>(binding, new EndpointAddress(Combine(reportServer, c_ReportExecution)));
                this.SetupClientCredentials(this._reportExecutionFactory.Credentials);
            }
        }

        #endregion

        #region public

        /// <summary>
        /// Opens report and associate report with this report session.
        /// </summary>
        /// <param name="reportAddress">Report address.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public void Open(ReportAddressBase reportAddress, CancellationToken cancellationToken)
        {
            // State is cleared first and set again only after the server answers. A caller that
            // reads ExecutionID after a failed Open therefore gets null.
            Reset();
            ExecutionInfo executionInfo = null;
            // The wrapper is disposed when this block ends, whether the End call returned or an
            // exception is rethrown from inside it.
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                // A null channel means the factory is gone, for example after Dispose, and this is
                // reported as a cancellation.
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    // The address kind is found with as-casts and tried in this order. Only the
                    // first match is used.
                    ReportAddress ra = reportAddress as ReportAddress;
                    DrillthroughReportAddress dra = reportAddress as DrillthroughReportAddress;
                    SessionReportAddress sra = reportAddress as SessionReportAddress;
                    if (ra != null)
                    {
                        using (InitOperationContext(report.Channel))
                        {
                            LoadReportRequest request = new LoadReportRequest();
                            // The path goes through CheckReportPath, so a path given without the
                            // leading separator still names the same report.
                            request.Report = ReportSession.CheckReportPath(ra.ReportPath);
                            IAsyncResult asyncResult = report.Channel.BeginLoadReport(request, null, null);
                            // WaitAny returns the index of the first handle signalled, or the
                            // lowest index when both are signalled. Completion therefore wins a
                            // tie with cancellation, and index 1 means the token fired first. A
                            // call that completed synchronously skips the wait entirely. On
                            // cancellation the channel is aborted before the exception is thrown.
                            if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                            {
                                report.Abort();
                                throw new OperationCanceledException();
                            }
                            // EndLoadReport returns the response object, and only its
                            // executionInfo is kept.
                            executionInfo = report.Channel.EndLoadReport(asyncResult).executionInfo;
                        }
                    }
                    else if (dra != null)
                    {
                        using (InitOperationContext(report.Channel))
                        {
                            // The request carries the execution ID and the drillthrough ID taken
                            // from the address. The returned ExecutionInfo describes the target
                            // report, and it replaces this session's state.
                            LoadDrillthroughTargetRequest request = new LoadDrillthroughTargetRequest();
                            request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                            {
                                ExecutionID = dra.ExecutionID
                            };
                            request.DrillthroughID = dra.DrillthroughID;

                            IAsyncResult asyncResult = report.Channel.BeginLoadDrillthroughTarget(request, null, null);
                            if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                            {
                                report.Abort();
                                throw new OperationCanceledException();
                            }
                            executionInfo = report.Channel.EndLoadDrillthroughTarget(asyncResult).ExecutionInfo;
                        }
                    }
                    else if (sra != null)
                    {
                        using (InitOperationContext(report.Channel))
                        {
                            // No report is loaded for a session address. The existing execution
                            // named by SessionID is queried, so Open attaches to that execution.
                            // An empty TrustedUserHeader is sent with the request.
                            GetExecutionInfoRequest request = new GetExecutionInfoRequest();
                            request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                            {
                                ExecutionID = sra.SessionID
                            };
                            request.TrustedUserHeader = new ReportExecution4.TrustedUserHeader();

                            IAsyncResult asyncResult = report.Channel.BeginGetExecutionInfo(request, null, null);
                            if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                            {
                                report.Abort();
                                throw new OperationCanceledException();
                            }
                            executionInfo = report.Channel.EndGetExecutionInfo(asyncResult).executionInfo;
                        }
                    }

                }
                catch (Exception ex)
                {
                    // Errors that IsSecurityException recognizes are wrapped with the server URL
                    // combined with the address text. Everything else is rethrown with `throw;`,
                    // which keeps the original stack trace.
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, reportAddress.ToString()), ex);
                    throw;
                }
            }
            // Runs after the channel wrapper is disposed. The address is stored only once
            // SetExecutionInfo has succeeded.
            SetExecutionInfo(executionInfo);
            _reportAddress = reportAddress;
        }
        /// <summary>
        /// Refreshes report parameters.
        /// </summary>
        /// <param name="values">Values.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public void RefreshParameters(IList<C1.Win.ImportServices.ReportExecution4.ParameterValue> values, CancellationToken cancellationToken)
        {
            ReportingService4.ReportParameter[] reportingServiceParameters;
            // Uses the reporting-service endpoint, not the execution endpoint, to fetch parameter
            // definitions as they apply when rendering with the given values.
            using (ChannelWrapper<ReportingService2005SoapChannel> reportingService = this.CreateReportingService())
            {
                if (reportingService.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(reportingService.Channel))
                    {
                        GetReportParametersRequest request = new GetReportParametersRequest();
                        // Open must have run first, because the path comes from it.
                        request.Report = ReportSession.CheckReportPath(_reportPath);
                        // With ForRendering set, the server evaluates the definitions against the
                        // supplied Values. This is how the valid values of a parameter that
                        // depends on another are refreshed.
                        request.ForRendering = true;
                        // Values are converted to the reporting-service type, and an empty list is
                        // sent as null.
                        request.Values = FromExecutionParameters(values);
                        IAsyncResult asyncResult = reportingService.Channel.BeginGetReportParameters(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            reportingService.Abort();
                            throw new OperationCanceledException();
                        }
                        reportingServiceParameters = reportingService.Channel.EndGetReportParameters(asyncResult).Parameters;
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
            // Each returned definition is merged into the parameter with the same name, compared
            // ignoring case. Definitions with no match in the list are skipped, and no parameter
            // is added or removed. The matched objects are changed in place, so references
            // obtained earlier from Parameters see the new values. Name itself is never
            // overwritten.
            for (int i = 0; i < reportingServiceParameters.Length; i++)
            {
                var rsParameter = reportingServiceParameters[i];
                var reParameter = _parameters.FirstOrDefault(p => string.Compare(p.Name, rsParameter.Name, StringComparison.OrdinalIgnoreCase)==0);
                if (reParameter != null)
                {
                    reParameter.AllowBlank = rsParameter.AllowBlank;
                    reParameter.AllowBlankSpecified = rsParameter.AllowBlankSpecified;
                    reParameter.DefaultValues = rsParameter.DefaultValues;
                    reParameter.DefaultValuesQueryBased = rsParameter.DefaultValuesQueryBased;
                    reParameter.DefaultValuesQueryBasedSpecified = rsParameter.DefaultValuesQueryBasedSpecified;
                    reParameter.Dependencies = rsParameter.Dependencies;
                    reParameter.ErrorMessage = rsParameter.ErrorMessage;
                    reParameter.MultiValue = rsParameter.MultiValue;
                    reParameter.MultiValueSpecified = rsParameter.MultiValueSpecified;
                    reParameter.Nullable = rsParameter.Nullable;
                    reParameter.NullableSpecified = rsParameter.NullableSpecified;
                    reParameter.Prompt = rsParameter.Prompt;
                    reParameter.PromptUser = rsParameter.PromptUser;
                    reParameter.PromptUserSpecified = rsParameter.PromptUserSpecified;
                    reParameter.QueryParameter = rsParameter.QueryParameter;
                    reParameter.QueryParameterSpecified = rsParameter.QueryParameterSpecified;
                    // These enum casts map by numeric value between the two proxy types, as in
                    // ToExecutionParameter.
                    reParameter.State = (ReportExecution4.ParameterStateEnum)rsParameter.State;
                    reParameter.StateSpecified = rsParameter.StateSpecified;
                    reParameter.Type = (ReportExecution4.ParameterTypeEnum)rsParameter.Type;
                    reParameter.TypeSpecified = rsParameter.TypeSpecified;
                    // The two services use different ValidValue types, so valid values need
                    // conversion; null or empty becomes null.
                    reParameter.ValidValues = ReportSession.FromValidValues(rsParameter.ValidValues);
                    reParameter.ValidValuesQueryBased = rsParameter.ValidValuesQueryBased;
                    reParameter.ValidValuesQueryBasedSpecified = rsParameter.ValidValuesQueryBasedSpecified;
                }
            }
        }
        /// <summary>
        /// Apply parameter values.
        /// </summary>
        /// <param name="values">Values.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public void ApplyParameterValues(C1.Win.ImportServices.ReportExecution4.ParameterValue[] values, CancellationToken cancellationToken)
        {
            ReportExecution4.ReportParameter[] parameters;
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        // Sends the values to the current execution, addressed by the stored
                        // execution ID. ParameterLanguage carries the name of ActualLanguage.
                        SetExecutionParametersRequest request = new SetExecutionParametersRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        request.ParameterLanguage = ActualLanguage.Name;
                        // The array is passed as it is. The parameters in the response, not these
                        // values, become the new list.
                        request.Parameters = values;
                        IAsyncResult asyncResult = report.Channel.BeginSetExecutionParameters(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        parameters = report.Channel.EndSetExecutionParameters(asyncResult).executionInfo.Parameters;
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
            // Replaces the list with the server's parameter set from the execution info,
            // with the same prompt filter Open applies.
            _parameters = parameters == null ? null : parameters.Where(p => !string.IsNullOrEmpty(p.Prompt)).ToList();
        }
        /// <summary>
        /// Gets content of report as bytearray.
        /// </summary>
        /// <param name="startPageIndex">Zero-based index of first page to get.</param>
        /// <param name="pageCount">Count of pages to get. pass 0 or int.MaxValue to get all pages.</param>
        /// <param name="format">Format of content.</param>
        /// <param name="pageLayout">Page layout for new format.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public byte[] GetContent(int startPageIndex, int pageCount, ReportFormat format, PageLayout pageLayout, int? dpiX, int? dpiY, CancellationToken cancellationToken)
        {
            // With no layout given, the one from Open is used. Before Open both are null, and an
            // ArgumentException is thrown before any channel is made.
            if (pageLayout == null)
                pageLayout = this.DefaultPageLayout;
            if (pageLayout == null)
                throw new ArgumentException();
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    string deviceInfo;
                    // The page count becomes one-based inclusive pages: startPageIndex 2 with
                    // pageCount 3 asks for pages 3 to 5. A pageCount of 0, a negative one, or
                    // int.MaxValue takes the full-report branch, which Rpl, Emf and Rgdi reject
                    // with NotSupportedException. Rpl and Emf also reject any range longer than
                    // one page.
                    if (pageCount > 0 && pageCount < int.MaxValue)
                        deviceInfo = format.GetDevInfoPageRange(startPageIndex + 1, startPageIndex + pageCount, pageLayout, dpiX, dpiY);
                    else
                        deviceInfo = format.GetDevInfoFullReport(pageLayout, dpiX, dpiY);

                    // The device info is built before the operation context, so format errors are
                    // thrown before anything is sent. They still pass through the catch below.
                    using (InitOperationContext(report.Channel))
                    {
                        RenderRequest request = new RenderRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        request.Format = format.Format;
                        request.DeviceInfo = deviceInfo;
                        IAsyncResult asyncResult = report.Channel.BeginRender(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        // Result holds the rendered bytes in the requested format.
                        return (report.Channel.EndRender(asyncResult).Result);
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
        }
        /// <summary>
        /// Gets content of report as bytearray.
        /// </summary>
        /// <param name="format">Format of content.</param>
        /// <param name="deviceInfo">Device information.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public byte[] GetContent(string format, string deviceInfo, CancellationToken cancellationToken)
        {
            // Lower-level overload: the format name and the DeviceInfo XML are sent exactly as
            // given, with no layout fallback and no page arithmetic.
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        RenderRequest request = new RenderRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        request.Format = format;
                        request.DeviceInfo = deviceInfo;
                        IAsyncResult asyncResult = report.Channel.BeginRender(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        return (report.Channel.EndRender(asyncResult).Result);
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
        }
        /// <summary>
        /// Gets number of pages.
        /// </summary>
        /// <param name="format">Report format.</param>
        /// <param name="pageLayout">Page layout.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public int GetPageCount(ReportFormat format, PageLayout pageLayout, CancellationToken cancellationToken)
        {
            // Checked before any channel is opened. Among the built-in formats only Rpl and Rgdi
            // return true, so Emf and Pdf stop here with NotSupportedException instead of reaching
            // GetDevInfoPageCount, which throws for them.
            if (!format.PageCountSupported)
                throw new NotSupportedException();
            // The layout is only checked for null here. The Rpl and Rgdi page-count device info
            // does not use it.
            if (pageLayout == null)
                pageLayout = this.DefaultPageLayout;

            if (pageLayout == null)
                throw new ArgumentException();

            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    // perform request with empty report contents
                    using (InitOperationContext(report.Channel))
                    {
                        RenderRequest renderRequest = new RenderRequest();
                        renderRequest.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        renderRequest.Format = format.Format;
                        // The page-count device info asks for start and end page 0.
                        renderRequest.DeviceInfo = format.GetDevInfoPageCount(pageLayout);
                        IAsyncResult asyncResult = report.Channel.BeginRender(renderRequest, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        // The rendered bytes are not used. NumPages is read afterwards from the
                        // execution, on the same channel and operation context.
                        report.Channel.EndRender(asyncResult);
                        GetExecutionInfoRequest executionInfoRequest = new GetExecutionInfoRequest();
                        executionInfoRequest.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        // The second round trip waits on the same token. A cancellation between
                        // the two calls aborts the channel after the render has already finished.
                        IAsyncResult executionInfoResult = report.Channel.BeginGetExecutionInfo(executionInfoRequest, null, null);
                        if (!executionInfoResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { executionInfoResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        // NumPages is returned exactly as the server reports it.
                        return report.Channel.EndGetExecutionInfo(executionInfoResult).executionInfo.NumPages;
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }

            }
        }

        /// <summary>
        /// Gets document map nodes.
        /// </summary>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public ReportExecution4.DocumentMapNode GetDocumentMap(CancellationToken cancellationToken)
        {
            // Unlike the other calls, this one reports a missing factory, a cancellation, or an
            // aborted channel by returning null instead of throwing. Callers have to treat null as
            // "no map or cancelled".
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    return null;
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        GetDocumentMapRequest request = new GetDocumentMapRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        IAsyncResult asyncResult = report.Channel.BeginGetDocumentMap(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            return null;
                        }
                        return report.Channel.EndGetDocumentMap(asyncResult).result;
                    }
                }
                catch (Exception ex)
                {
                    // Security errors are still thrown. An exception that
                    // IsCommunicationObjectAbortedException matches is turned into a null result.
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    if (IsCommunicationObjectAbortedException(ex))
                        return null;
                    throw;
                }
            }
        }
        /// <summary>
        /// Toggles item.
        /// </summary>
        /// <param name="toggleID">Toggle item ID.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public bool ToggleItem(string toggleID, CancellationToken cancellationToken)
        {
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        ToggleItemRequest request = new ToggleItemRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        // Only the response's Found flag is returned; no content comes back from
                        // this call.
                        request.ToggleID = toggleID;
                        IAsyncResult asyncResult = report.Channel.BeginToggleItem(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        return report.Channel.EndToggleItem(asyncResult).Found;
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
        }
        /// <summary>
        /// Sorts report by specified sorting ID.
        /// </summary>
        /// <param name="sortID">Sorting ID.</param>
        /// <param name="direction">Sorting direction.</param>
        /// <param name="clear">True to reset current sorting.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public ReportPosition Sort(string sortID, SortDirectionEnum direction, bool clear, CancellationToken cancellationToken)
        {
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        SortRequest request = new SortRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        // Clear, the direction and the sort item are passed through unchanged.
                        request.Clear = clear;
                        request.Direction = direction;
                        request.SortItem = sortID;
                        IAsyncResult asyncResult = report.Channel.BeginSort(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        var response = report.Channel.EndSort(asyncResult);
                        // The page is stored minus one, so server page 4 becomes 3. This matches
                        // the zero-based startPageIndex that GetContent takes.
                        return new ReportPosition(response.ReportItem, response.PageNumber - 1);
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
        }
        /// <summary>
        /// Navigates to bookmark.
        /// </summary>
        /// <param name="bookmarkID">Bookmark ID.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public ReportPosition NavigateBookmark(string bookmarkID, CancellationToken cancellationToken)
        {
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        NavigateBookmarkRequest request = new NavigateBookmarkRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        request.BookmarkID = bookmarkID;
                        IAsyncResult asyncResult = report.Channel.BeginNavigateBookmark(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        var response = report.Channel.EndNavigateBookmark(asyncResult);
                        // Uses the UniqueName of the bookmarked item and the page minus one, as
                        // Sort does.
                        return new ReportPosition(response.UniqueName, response.PageNumber - 1);
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
        }
        /// <summary>
        /// Navigates to document map.
        /// </summary>
        /// <param name="docMapID">Document map ID.</param>
        [SuppressMessage("Microsoft.Reliability", "CA2000:DisposeObjectsBeforeLosingScope", Justification = "SecurityException takes ownership of the exception.")]
        public ReportPosition NavigateDocumentMap(string docMapID, CancellationToken cancellationToken)
        {
            using (ChannelWrapper<ReportExecutionServiceSoapChannel> report = this.CreateReportExecution())
            {
                if (report.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(report.Channel))
                    {
                        NavigateDocumentMapRequest request = new NavigateDocumentMapRequest();
                        request.ExecutionHeader = new ReportExecution4.ExecutionHeader()
                        {
                            ExecutionID = this._executionID
                        };
                        request.DocMapID = docMapID;
                        IAsyncResult asyncResult = report.Channel.BeginNavigateDocumentMap(request, null, null);
                        if (!asyncResult.CompletedSynchronously && WaitHandle.WaitAny(new WaitHandle[] { asyncResult.AsyncWaitHandle, cancellationToken.WaitHandle }) == 1)
                        {
                            report.Abort();
                            throw new OperationCanceledException();
                        }
                        var response = report.Channel.EndNavigateDocumentMap(asyncResult);
                        // The response gives only a page number, so the position's item is the
                        // docMapID the caller passed.
                        return new ReportPosition(docMapID, response.PageNumber - 1);
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(this.ReportServer, _reportPath), ex);
                    throw;
                }
            }
        }

        #endregion

        #region static

        /// <summary>
        /// Checks and corrects path to report.
        /// </summary>
        /// <param name="reportPath">Report path to check.</param>
        /// <returns>Fixed report path.</returns>
        static public string CheckReportPath(string reportPath)
        {
            // Adds the separator in front unless it is already there. "Sales/Q1" becomes the
            // separator followed by "Sales/Q1", while a path that already starts with the
            // separator comes back unchanged. A null path throws from StartsWith.
            if (reportPath.StartsWith(AltDirectorySeparator))
                return reportPath;
            return AltDirectorySeparator + reportPath;
        }

        #endregion

        #region properties

        /// <summary>
        /// Gets report address which was opened to this session.
        /// </summary>
        public ReportAddressBase ReportAddress
        {
            // Null until an Open completes.
            get { return this._reportAddress; }
        }
        /// <summary>
        /// Gets report path.
        /// </summary>
        public string ReportPath
        {
            // Null before Open, and after an Open that failed.
            get { return this._reportPath; }
        }
        /// <summary>
        /// Gets execution ID.
        /// </summary>
        public string ExecutionID
        {
            // Null before Open, and after an Open that failed; every later call sends this value.
            get { return this._executionID; }
        }
        /// <summary>
        /// Gets report parameters.
        /// </summary>
        public IList<ReportExecution4.ReportParameter> Parameters
        {
            // Returns the live list, not a copy. RefreshParameters changes its items in place, and
            // ApplyParameterValues swaps in a new list, so a reference taken earlier may no longer
            // be current.
            get { return this._parameters; }
        }
        /// <summary>
        /// Gets default page layout.
        /// </summary>
        public PageLayout DefaultPageLayout
        {
            // Null until Open. When this is null, GetContent and GetPageCount throw
            // ArgumentException if the caller's layout is also null.
            get { return _defaultPageLayout; }
        }

        #endregion

        #region ** nested types

        #region ** ReportFormat

        /// <summary>
        /// Abstract class that defines report format.
        /// </summary>
        public abstract class ReportFormat
        {
            /// <summary>
            /// ToInch divides by this value, so layout values are read as millimetres and written
            /// out as inches.
            /// </summary>
            internal const double MmPerInch = 25.4;

            /// <summary>
            /// The internal constructor means only this assembly can derive formats. Other callers
            /// choose one of the static instances.
            /// </summary>
            internal ReportFormat() { }

            /// <summary>
            /// Returns device info for full report.
            /// </summary>
            /// <param name="pageLayout">Page layout.</param>
            /// <returns>Device info to get full report.</returns>
            internal abstract string GetDevInfoFullReport(PageLayout pageLayout, int? dpiX, int? dpiY);
            /// <summary>
            /// Returns device info for page range
            /// </summary>
            /// <param name="startPage">Start page.</param>
            /// <param name="endPage">End page.</param>
            /// <param name="pageLayout">Page layout.</param>
            /// <returns>Device info to get page range of report.</returns>
            internal abstract string GetDevInfoPageRange(int startPage, int endPage, PageLayout pageLayout, int? dpiX, int? dpiY);
            /// <summary>
            /// Returns device info for page count. This is an empty report.
            /// </summary>
            /// <param name="pageLayout">Page layout.</param>
            /// <returns>Device info to get page count of report.</returns>
            internal abstract string GetDevInfoPageCount(PageLayout pageLayout);
            /// <summary>
            /// Writes two decimals with the invariant culture, so the XML always uses a dot. For
            /// example, 210 mm gives 210 / 25.4 = 8.2677, written as 8.27.
            /// </summary>
            internal static string ToInch(double mmValue)
            {
                return (mmValue / MmPerInch).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture);
            }
            /// <summary>
            /// Render format name that GetContent and GetPageCount send as RenderRequest.Format.
            /// </summary>
            internal abstract string Format { get; }
            /// <summary>
            /// GetPageCount checks this flag before it calls GetDevInfoPageCount.
            /// </summary>
            internal abstract bool PageCountSupported { get; }

            #region ** static fields
            /// <summary>
            /// Rpl report format.
            /// </summary>
            public static readonly ReportFormat Rpl = new RplFormat();
            /// <summary>
            /// Emf report format. Non-interactive image.
            /// </summary>
            public static readonly ReportFormat Emf = new EmfFormat();
            /// <summary>
            /// Pdf report format. Non-interactive image.
            /// </summary>
            public static readonly ReportFormat Pdf = new PdfFormat();
            /// <summary>
            /// Raw device-independent bitmap format. Interactive image.
            /// </summary>
            public static readonly ReportFormat Rgdi = new RgdiFormat();
            #endregion
        }

        #endregion

        #region ** ReportFormat implementations

        /// <summary>
        /// RPL device info: one page per render with fixed paging options. The layout and dpi
        /// arguments are ignored.
        /// </summary>
        internal class RplFormat : ReportFormat
        {
            public RplFormat() { }

            /// <summary>
            /// Only {0} and {1}, the start and end page, are filled in; every other element is
            /// fixed.
            /// </summary>
            const string c_DevInfo =
                "<DeviceInfo>" +
                "<Toolbar>False</Toolbar>" +
                "<SecondaryStreams>Embedded</SecondaryStreams>" +
                "<StreamNames>False</StreamNames>" +
                "<PageCountMode>Estimate</PageCountMode>" +
                "<StartPage>{0}</StartPage>" +
                "<EndPage>{1}</EndPage>" +
                "<ErrorResponsiveAsXml>true</ErrorResponsiveAsXml>" +
                "<AllowNewSessions>false</AllowNewSessions>" +
                "<MeasureItems>True</MeasureItems>" +
                "</DeviceInfo>";
            internal override string GetDevInfoFullReport(PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                // Full-report requests are not supported, so GetContent needs 0 < pageCount <
                // int.MaxValue for this format.
                throw new NotSupportedException();
            }
            internal override string GetDevInfoPageRange(int startPage, int endPage, PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                // Accepts one page at a time: 3 to 3 is accepted, while 3 to 4 throws
                // ArgumentException.
                if (startPage != endPage)
                    throw new ArgumentException();
                return string.Format(c_DevInfo, startPage, endPage);
            }
            internal override string GetDevInfoPageCount(PageLayout pageLayout)
            {
                // Page 0 to 0 is the request that GetPageCount renders before it reads NumPages.
                return string.Format(c_DevInfo, 0, 0);
            }
            internal override string Format
            {
                get { return "RPL"; }
            }
            internal override bool PageCountSupported
            {
                get { return true; }
            }
        }

        /// <summary>
        /// Shared device info for the IMAGE renderer; subclasses only choose OutputFormat.
        /// </summary>
        internal abstract class ImageFormat : ReportFormat
        {
            protected ImageFormat() { }

            /// <summary>
            /// Sizes come from ToInch and get an "in" suffix from the template. Slot {11} takes the
            /// optional print-dpi elements and is empty otherwise.
            /// </summary>
            const string c_DevInfo =
                "<DeviceInfo>" +
                "<StartPage>{0}</StartPage>" +
                "<EndPage>{1}</EndPage>" +
                "<OutputFormat>{2}</OutputFormat>" +
                "<PageWidth>{3}in</PageWidth>" +
                "<PageHeight>{4}in</PageHeight>" +
                "<MarginLeft>{5}in</MarginLeft>" +
                "<MarginTop>{6}in</MarginTop>" +
                "<MarginRight>{7}in</MarginRight>" +
                "<MarginBottom>{8}in</MarginBottom>" +
                "<Columns>{9}</Columns>" +
                "<ColumnSpacing>{10}</ColumnSpacing>" +
                "<Toolbar>False</Toolbar>{11}" +
                "<ErrorResponsiveAsXml>true</ErrorResponsiveAsXml>" +
                "<AllowNewSessions>false</AllowNewSessions>" +
                "<PageCountMode>Actual</PageCountMode>" +
                "<PersistStreams>True</PersistStreams></DeviceInfo>";

            internal override string GetDevInfoFullReport(PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                throw new NotSupportedException();
            }
            internal override string GetDevInfoPageRange(int startPage, int endPage, PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                // One page per call, as in RplFormat.
                if (startPage != endPage)
                    throw new ArgumentException();
                string tmp = string.Empty;
                // Both dpi values must be present; with only one of them, no dpi element is
                // written. For example, dpiX 96 and dpiY 96 add PrintDpiX and PrintDpiY elements
                // of 96.
                if (dpiX.HasValue && dpiY.HasValue)
                    tmp = string.Format(@"<PrintDpiX>{0}</PrintDpiX><PrintDpiY>{1}</PrintDpiY>", dpiX.Value, dpiY.Value);

                // The arguments are in template order: pages, output format, page size, the four
                // margins, columns, spacing, and the dpi fragment.
                return string.Format(c_DevInfo,
                    startPage, endPage, OutputFormat,
                    ToInch(pageLayout.PageWidth), ToInch(pageLayout.PageHeight),
                    ToInch(pageLayout.MarginLeft), ToInch(pageLayout.MarginTop),
                    ToInch(pageLayout.MarginRight), ToInch(pageLayout.MarginBottom),
                    pageLayout.Columns, ToInch(pageLayout.ColumnSpacing), 
                    tmp);
            }
            internal override string GetDevInfoPageCount(PageLayout pageLayout)
            {
                // GetPageCount never reaches this, because it stops at PageCountSupported false
                // first.
                throw new NotImplementedException();
            }
            internal override string Format
            {
                get { return "IMAGE"; }
            }
            internal override bool PageCountSupported
            {
                get { return false; }
            }
            internal abstract string OutputFormat { get; }
        }

        /// <summary>
        /// Emf is IMAGE rendering with output format emf.
        /// </summary>
        internal class EmfFormat : ImageFormat
        {
            public EmfFormat() { }
            internal override string OutputFormat
            {
                get { return "emf"; }
            }
        }

        /// <summary>
        /// PDF device info accepts full-report and page-range requests of any length. The dpi
        /// arguments are ignored.
        /// </summary>
        internal class PdfFormat : ReportFormat
        {
            public PdfFormat() { }

            const string c_DevInfo =
                "<DeviceInfo>" +
                "<StartPage>{0}</StartPage>" +
                "<EndPage>{1}</EndPage>" +
                "<PageWidth>{2}in</PageWidth>" +
                "<PageHeight>{3}in</PageHeight>" +
                "<MarginLeft>{4}in</MarginLeft>" +
                "<MarginTop>{5}in</MarginTop>" +
                "<MarginRight>{6}in</MarginRight>" +
                "<MarginBottom>{7}in</MarginBottom>" +
                "<Columns>{8}</Columns>" +
                "<ColumnSpacing>{9}in</ColumnSpacing>" +
                "<Toolbar>False</Toolbar>" +
                "<ErrorResponsiveAsXml>true</ErrorResponsiveAsXml>" +
                "<AllowNewSessions>false</AllowNewSessions>" +
                "<PageCountMode>Actual</PageCountMode>" +
                "<PersistStreams>True</PersistStreams>" +
                "</DeviceInfo>";
            internal override string GetDevInfoFullReport(PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                // Uses start and end page 0 with the same layout values. GetContent takes this
                // branch when pageCount is 0 or int.MaxValue.
                return string.Format(c_DevInfo,
                    0, 0,
                    ToInch(pageLayout.PageWidth), ToInch(pageLayout.PageHeight),
                    ToInch(pageLayout.MarginLeft), ToInch(pageLayout.MarginTop),
                    ToInch(pageLayout.MarginRight), ToInch(pageLayout.MarginBottom),
                    pageLayout.Columns, ToInch(pageLayout.ColumnSpacing));
            }
            internal override string GetDevInfoPageRange(int startPage, int endPage, PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                // No single-page check is made, so a range such as 3 to 7 comes back as one PDF.
                return string.Format(c_DevInfo,
                    startPage, endPage,
                    ToInch(pageLayout.PageWidth), ToInch(pageLayout.PageHeight),
                    ToInch(pageLayout.MarginLeft), ToInch(pageLayout.MarginTop),
                    ToInch(pageLayout.MarginRight), ToInch(pageLayout.MarginBottom),
                    pageLayout.Columns, ToInch(pageLayout.ColumnSpacing));
            }
            internal override string GetDevInfoPageCount(PageLayout pageLayout)
            {
                // GetPageCount never reaches this either, because PageCountSupported is false.
                throw new NotImplementedException();
            }
            internal override string Format
            {
                get { return "PDF"; }
            }
            internal override bool PageCountSupported
            {
                get { return false; }
            }
        }

        /// <summary>
        /// RGDI uses the same fixed template as RPL but accepts any page range.
        /// </summary>
        internal class RgdiFormat : ReportFormat
        {
            public RgdiFormat() { }

            const string c_DevInfo =
                "<DeviceInfo>" +
                "<Toolbar>False</Toolbar>" +
                "<SecondaryStreams>Embedded</SecondaryStreams>" +
                "<StreamNames>False</StreamNames>" +
                "<PageCountMode>Estimate</PageCountMode>" +
                "<StartPage>{0}</StartPage>" +
                "<EndPage>{1}</EndPage>" +
                "<ErrorResponsiveAsXml>true</ErrorResponsiveAsXml>" +
                "<AllowNewSessions>false</AllowNewSessions>" +
                "<MeasureItems>True</MeasureItems>" +
                "</DeviceInfo>";
            internal override string GetDevInfoFullReport(PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                throw new NotSupportedException();
            }
            internal override string GetDevInfoPageRange(int startPage, int endPage, PageLayout pageLayout, int? dpiX, int? dpiY)
            {
                // startPage and endPage go in unchanged, and the layout and dpi are ignored.
                return string.Format(c_DevInfo, startPage, endPage);
            }
            internal override string GetDevInfoPageCount(PageLayout pageLayout)
            {
                // Page 0 to 0 for GetPageCount, as in RplFormat.
                return string.Format(c_DevInfo, 0, 0);
            }
            internal override string Format
            {
                get { return "RGDI"; }
            }
            internal override bool PageCountSupported
            {
                get { return true; }
            }
        }

        #endregion
        #endregion

    }
}
