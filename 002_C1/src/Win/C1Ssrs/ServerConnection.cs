/*
 * Talks to the report server's SOAP reporting service through a WCF ChannelFactory.
 * SetConnectionOptions rebuilds the factory and Dispose releases it, both under a lock on the
 * instance. Each call creates a new channel wrapped for disposal, starts the asynchronous Begin
 * operation, and waits until either it completes or the cancellation token fires, aborting the
 * channel if cancellation comes first. Security failures are rethrown with the combined server and
 * item path. A missing factory is reported as cancellation.
 */
using C1.Win.ImportServices.ReportingService4;
using System;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Threading;
using System.Threading.Tasks;

namespace C1.Win.C1Ssrs
{
    /// <summary>
    /// Connection used by <see cref="WSClient"/>.
    /// </summary>
    public class ServerConnection : ConnectionBase
    {
        #region Fields

        /// <summary>
        /// Null until SetConnectionOptions has run; CreateReportingService checks for null before
        /// creating channels.
        /// </summary>
        private ChannelFactory<ReportingService2005SoapChannel> _reportingServiceFactory;

        #endregion

        #region Constructors

        #endregion

        #region Public interface

        /// <summary>
        /// Performs application-defined tasks associated with freeing, releasing, or resetting
        /// unmanaged resources.
        /// </summary>
        public override void Dispose()
        {
            // Takes the same lock as CreateReportingService and SetConnectionOptions, so a channel
            // is never created from a factory while that factory is being released.
            lock (this)
                DisposeFactory(ref _reportingServiceFactory);
        }

        /// <summary>
        /// Create WebService channel and operation context.
        /// ATTENTION : save return in <con>using</con> directive for close channel.
        /// </summary>
        private ChannelWrapper<ReportingService2005SoapChannel> CreateReportingService()
        {
            lock (this)
            {
                // Instead of throwing, it returns a wrapper with a null channel; each caller turns
                // that into OperationCanceledException.
                if (_reportingServiceFactory == null)
                    return new ChannelWrapper<ReportingService2005SoapChannel>(null);

                return new ChannelWrapper<ReportingService2005SoapChannel>(_reportingServiceFactory.CreateChannel());
            }
        }

        /// <summary>
        /// Set WebService connection options.
        /// </summary>
        /// <param name="reportServer">Report server.</param>
        /// <param name="connectionOptions">Connection options.</param>
        public override void SetConnectionOptions(string reportServer, ConnectionOptions connectionOptions)
        {
            // The base options are applied first and outside the lock. The old factory is then
            // released and replaced inside the lock, so a concurrent CreateReportingService sees
            // either the old factory or the new one.
            base.SetConnectionOptions(reportServer, connectionOptions);
            lock (this)
            {
                DisposeFactory(ref _reportingServiceFactory);
                Binding binding = CreateBinding();
                _reportingServiceFactory = new ChannelFactory<ReportingService2005SoapChannel>(
                    binding,
                    new EndpointAddress(Combine(reportServer, c_ReportingService)));
                // Credentials are applied to the factory before any channel is created from it, so
                // every later channel inherits them.
                SetupClientCredentials(_reportingServiceFactory.Credentials);
            }
        }

        #region Reporting service

        /// <summary>
        /// List children async.
        /// </summary>
        public Task<CatalogItem[]> ListChildrenAsync(string path, bool recursive, CancellationToken cancellationToken)
        {
            // The task is created cold and then started; the token is not passed to the Task
            // constructor, so cancellation surfaces only through ListChildren's own wait.
            Task<CatalogItem[]> task = new Task<CatalogItem[]>(() =>
                {
                    return ListChildren(path, recursive, cancellationToken);
                }
            );
            task.Start();
            return task;
        }

        /// <summary>
        /// List children.
        /// </summary>
        public CatalogItem[] ListChildren(string path, bool recursive, CancellationToken cancellationToken)
        {
            // Disposing the wrapper closes the per-call channel whether the call returns, is
            // cancelled or throws.
            using (ChannelWrapper<ReportingService2005SoapChannel> channel = CreateReportingService())
            {
                if (channel.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    // Scopes the operation context to this channel for the duration of the
                    // request.
                    using (InitOperationContext(channel.Channel))
                    {
                        ListChildrenRequest request = new ListChildrenRequest();
                        request.Item = path;
                        request.Recursive = recursive;
                        var r = channel.Channel.BeginListChildren(request, null, null);

                        // Nothing to wait for if the call already finished during Begin.
                        if (!r.CompletedSynchronously)
                        {
                            // WaitAny returns the index of the signaled handle: 0 for completion
                            // and 1 for cancellation. If both are already signaled, it returns the
                            // lower index, so completion wins.
                            int index = WaitHandle.WaitAny(new WaitHandle[] { r.AsyncWaitHandle, cancellationToken.WaitHandle });
                            if (index == 1)
                            {
                                // Aborting tears down the pending request before the cancellation
                                // is reported.
                                channel.Abort();
                                throw new OperationCanceledException();
                            }
                        }

                        return channel.Channel.EndListChildren(r).CatalogItems;
                    }
                }
                catch(Exception ex)
                {
                    // Only security failures are wrapped, with the full item path; anything else,
                    // including cancellation, is rethrown unchanged by the bare throw.
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(ReportServer, path), ex);
                    throw;
                }
            }
        }

        /// <summary>
        /// Get item type.
        /// </summary>
        public ItemTypeEnum GetItemType(string path, CancellationToken cancellationToken)
        {
            // Follows the same channel, wait, abort and security-wrapping steps as ListChildren,
            // but has no asynchronous wrapper.
            using (ChannelWrapper<ReportingService2005SoapChannel> channel = CreateReportingService())
            {
                if (channel.Channel == null)
                    throw new OperationCanceledException();
                try
                {
                    using (InitOperationContext(channel.Channel))
                    {
                        GetItemTypeRequest request = new GetItemTypeRequest();
                        request.Item = path;
                        var r = channel.Channel.BeginGetItemType(request, null, null);

                        if (!r.CompletedSynchronously)
                        {
                            int index = WaitHandle.WaitAny(new WaitHandle[] { r.AsyncWaitHandle, cancellationToken.WaitHandle });
                            if (index == 1)
                            {
                                channel.Abort();
                                throw new OperationCanceledException();
                            }
                        }

                        // EndGetItemType completes the request and rethrows any service fault,
                        // which the catch below then handles.
                        return channel.Channel.EndGetItemType(r).Type;
                    }
                }
                catch (Exception ex)
                {
                    if (IsSecurityException(ex))
                        throw new SecurityException(Combine(ReportServer, path), ex);
                    throw;
                }
            }
        }
        #endregion

        #endregion
    }
}
