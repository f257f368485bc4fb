using System;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.ServiceModel.Description;
using System.Net;

using System.IO;
using C1.Win.ImportServices.ReportExecution4;

using System.Globalization;
using System.Security.Principal;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// ConnectionBase serves as a base class for connections to a report server.
	/// </summary>
	public abstract class ConnectionBase : IDisposable
	{
		/// <summary>
		/// SSRS Report Service link ending.
		/// </summary>
		internal const string c_ReportingService			= "ReportService2005.asmx";
		/// <summary>
		/// SSRS Execution Service link ending.
		/// </summary>
		internal const string c_ReportExecution				= "ReportExecution2005.asmx";
		/// <summary>
		/// The separator which is used in Combine.
		/// </summary>
		public static readonly string AltDirectorySeparator = new string(Path.AltDirectorySeparatorChar, 1);

		private string _reportServer										    	= null;
		private ConnectionOptions _connectionOptions;
		CultureInfo _language;

		/// <summary>
		/// Initializes a new instance of the <see cref="ConnectionBase"/> class.
		/// </summary>
		public ConnectionBase()
		{
		}

		/// <summary>
		/// Destructor.
		/// </summary>
		~ConnectionBase ()
		{
			Dispose();
		}

		/// <summary>
		/// HTTP addresses use TransportCredentialOnly, so credentials travel over plain HTTP;
		/// HTTPS addresses use Transport security.
		/// </summary>
		internal Binding CreateBinding()
		{
			BasicHttpBinding binding = new BasicHttpBinding();
			if (_reportServer != null && _reportServer.Trim().StartsWith(Uri.UriSchemeHttps + ":", StringComparison.OrdinalIgnoreCase))
				binding.Security.Mode = BasicHttpSecurityMode.Transport;
			else
				binding.Security.Mode = BasicHttpSecurityMode.TransportCredentialOnly;
			switch (_connectionOptions.AuthenticationType)
			{
			case AuthenticationType.Basic:
				// With no user name and no password, Basic sends no credentials at all, so the
				// server sees an anonymous request.
				if (_connectionOptions.IsCredentialEmpty())
					binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.None;
				else
					binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.Basic;
				break;
			case AuthenticationType.NTLM:
				binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.Ntlm;
				break;
			// Any authentication type other than Basic or NTLM falls back to Windows negotiation.
			default:
				binding.Security.Transport.ClientCredentialType = HttpClientCredentialType.Windows;
				break;
			}

			// Both size limits are raised together because a buffered binding needs MaxBufferSize
			// equal to MaxReceivedMessageSize; large rendered reports would otherwise fail.
			binding.MaxBufferSize = int.MaxValue;
			binding.MaxReceivedMessageSize = Int32.MaxValue;
			binding.AllowCookies = true;
			// Timeout is in milliseconds: the default 600000 gives a 10 minute limit for open,
			// close, send and receive alike.
			binding.CloseTimeout = new TimeSpan(0, 0, 0, 0, _connectionOptions.Timeout);
			binding.OpenTimeout = binding.CloseTimeout;
			binding.SendTimeout = binding.CloseTimeout;
			binding.ReceiveTimeout = binding.CloseTimeout;
			return binding;
		}

        /// <summary>
        /// Basic fills the user name and password pair; every other type hands the
        /// NetworkCredential to Windows authentication as a whole.
        /// </summary>
        internal void SetupClientCredentials(ClientCredentials clientCredentials)
		{
			
			if(_connectionOptions.AuthenticationType == AuthenticationType.Basic)
			{
				if (!_connectionOptions.IsCredentialEmpty())
				{
					
					if (string.IsNullOrEmpty(_connectionOptions.Credential.Domain))
						clientCredentials.UserName.UserName = _connectionOptions.Credential.UserName;
					else	
						clientCredentials.UserName.UserName = _connectionOptions.Credential.Domain + "\\" + _connectionOptions.Credential.UserName;
					clientCredentials.UserName.Password = _connectionOptions.Credential.Password;
				}
			}
			else
			{
				if (_connectionOptions.Credential != null)
					clientCredentials.Windows.ClientCredential = _connectionOptions.Credential;
			}

			// Set on every path, so the server may impersonate the caller whatever authentication
			// type is used.
			clientCredentials.Windows.AllowedImpersonationLevel = TokenImpersonationLevel.Impersonation;
		}
        /// <summary>
        /// Must run inside an active OperationContextScope, because OperationContext.Current is
        /// null without one.
        /// </summary>
        internal void SetAcceptLanguage()
        {
            HttpRequestMessageProperty httpRequestProperty = new HttpRequestMessageProperty();
            httpRequestProperty.Headers.Add(HttpRequestHeader.AcceptLanguage, ActualLanguage.Name);
            OperationContext.Current.OutgoingMessageProperties[HttpRequestMessageProperty.Name] = httpRequestProperty;
        }

        /// <summary>
        /// The returned scope must be disposed on the same thread once the call ends, which
        /// restores the previous operation context.
        /// </summary>
        internal OperationContextScope InitOperationContext(IClientChannel channel)
        {
            OperationContextScope scope = new OperationContextScope(channel);
            SetAcceptLanguage();
            return scope;
        }

        #region Helpers

        #region IClientChannel Wrapper
        /// <summary>
        /// Being a struct, a copy holds its own Channel and scope; dispose only the variable that
        /// created them, or the scope is disposed twice.
        /// </summary>
        internal struct ChannelWrapper<T> : IDisposable where T : class, IClientChannel
        {
            public T Channel;
            private OperationContextScope _scope;

            public ChannelWrapper(T channel)
            {
                Channel = channel;
                if (Channel != null)
                {
                    _scope = new OperationContextScope(Channel);
                    HttpRequestMessageProperty httpRequestProperty = new HttpRequestMessageProperty();
                    // This uses CurrentCulture, unlike SetAcceptLanguage, which uses Language or
                    // CurrentUICulture.
                    httpRequestProperty.Headers[HttpRequestHeader.AcceptLanguage] = CultureInfo.CurrentCulture.Name;
                    OperationContext.Current.OutgoingMessageProperties[HttpRequestMessageProperty.Name] = httpRequestProperty;
                }
                else
                    _scope = null;
            }

            /// <summary>
            /// On abort the scope is dropped without Dispose, because disposing a scope on a thread
            /// other than the one that made it throws. A channel still open is closed, and so is one
            /// never opened (opened first, as Mono's Close aborts it); any other is aborted: on Mono,
            /// aborting a channel also disposes the factory it came from.
            /// </summary>
            void Close(bool abort)
            {
                if (Channel != null)
                {
                    if (_scope != null)
                    {
                        if (!abort)
                            _scope.Dispose();
                        _scope = null;
                    }
                    if (abort || Channel.State != CommunicationState.Opened && Channel.State != CommunicationState.Created)
                        ((ICommunicationObject)Channel).Abort();
                    else
                    {
                        if (Channel.State == CommunicationState.Created)
                            Channel.Open();
                        Channel.Close();
                    }
                    Channel = null;
                }
            }

            public void Dispose()
            {
                Close(false);
            }

            public void Abort()
            {
                Close(true);
            }
        }
        #endregion
		#region ExceptionHandling
		/// <summary>
		/// A Language set on the connection wins; otherwise the thread's UI culture is used for
		/// headers and value conversion.
		/// </summary>
		internal CultureInfo ActualLanguage
		{
			get
			{
				if (_language != null)
					return _language;
				return CultureInfo.CurrentUICulture;
			}
		}

		/// <summary>
		/// Returns true when <b>ex</b> parameter is a
		/// <see cref="CommunicationObjectAbortedException"/>.
		/// </summary>
		/// <param name="ex">Examined exception.</param>
		/// <returns></returns>
        internal static bool IsCommunicationObjectAbortedException(Exception ex)
		{
            return ex is CommunicationObjectAbortedException;
		}
        internal static bool IsSecurityException(Exception ex)
		{
            // Mono reports a refused sign-in (HTTP 401) as a WebException, not as MessageSecurityException.
            WebException webException = ex as WebException;
            return ex is System.ServiceModel.Security.MessageSecurityException
                || webException != null && webException.Response is HttpWebResponse && ((HttpWebResponse)webException.Response).StatusCode == HttpStatusCode.Unauthorized;
		}
        /// <summary>
        /// Abort is used instead of Close so that a faulted factory does not throw; the ref
        /// argument is cleared so a second call does nothing.
        /// </summary>
        internal static void DisposeFactory<T>(ref ChannelFactory<T> factory)
		{
			if (factory != null)
			{
				factory.Abort();
				factory = null;
			}
		}
		#endregion

		#region TypeConversion
		/// <summary>
		/// Converts parameter value to string.
		/// </summary>
		/// <param name="value"></param>
		/// <returns></returns>
		public string ParameterValueToString(object value)
		{
			if (value == null)
				return null;
			if (value is double)
				return ((double)value).ToString(ActualLanguage);
			if (value is float)
				return ((float)value).ToString(ActualLanguage);
			if (value is decimal)
				return ((decimal)value).ToString(ActualLanguage);
			if (value is sbyte)
				return ((sbyte)value).ToString(ActualLanguage);
			if (value is byte)
				return ((byte)value).ToString(ActualLanguage);
			if (value is short)
				return ((short)value).ToString(ActualLanguage);
			if (value is int)
				return ((int)value).ToString(ActualLanguage);
			if (value is long)
				return ((long)value).ToString(ActualLanguage);
			if (value is ushort)
				return ((ushort)value).ToString(ActualLanguage);
			if (value is uint)
				return ((uint)value).ToString(ActualLanguage);
			if (value is ulong)
				return ((ulong)value).ToString(ActualLanguage);
			if (value is DateTime)
				return ((DateTime)value).ToString(ActualLanguage);
			if (value is bool)
				return ((bool)value) ? "true" : "false";
			return value.ToString();
		}

		/// <summary>
		/// Returns false and sets v to null when the text does not parse. String and any other
		/// unknown type accept the text unchanged, null included. Integer parsing fails on values
		/// beyond the int range.
		/// </summary>
		public bool TryParameterValueFromString (string str, ParameterTypeEnum parameterType, out object v)
		{
			v = null;
			switch (parameterType)
			{
			case ParameterTypeEnum.Boolean:
				if (string.Compare(str, "true", true) == 0)
				{
					v = true;
					return true;
				}
				if (string.Compare(str, "false", true) == 0)
				{
					v = false;
					return true;
				}
				return false;
			case ParameterTypeEnum.DateTime:
				DateTime dt;
				if (DateTime.TryParse(str, ActualLanguage, DateTimeStyles.None, out dt))
				{
					v = dt;
					return true;
				}
				return false;
			case ParameterTypeEnum.Float:
				double f;
				// NumberStyles.Any accepts currency symbols, thousands separators and exponents,
				// for example "1,234.5" under en-US.
				if (double.TryParse(str, NumberStyles.Any, ActualLanguage, out f))
				{
					v = f;
					return true;
				}
				return false;
			case ParameterTypeEnum.Integer:
				int i;
				if (int.TryParse(str, NumberStyles.Any, ActualLanguage, out i))
				{
					v = i;
					return true;
				}
				return false;
			default:
				v = str;
				return true;
			}
		}

		#endregion

		#region Public methods
		/// <summary>
		/// Release resources.
		/// </summary>
		public virtual void Dispose ()
		{
		}

		/// <summary>
		/// Overload this method for initialize some connection properties. Saves <b>connectionOptions</b> parameter to <see cref="ConnectionOptions"/> property.
		/// </summary>
		/// <param name="reportServer"></param>
		/// <param name="connectionOptions"></param>
		public virtual void SetConnectionOptions (string reportServer, ConnectionOptions connectionOptions)
		{
			_reportServer = reportServer;
			_connectionOptions = connectionOptions;
		}

		/// <summary>
		/// Gets or sets a value that represents the language of the report.
		/// </summary>
		public System.Globalization.CultureInfo Language
		{
			get 
			{ 
				return _language;
			}
			set 
			{ 
				_language = value;
			}
		}

		/// <summary>
		/// Gets the URL of SSRS server where reports published.
		/// </summary>
		public string ReportServer
		{
			get
			{
				return _reportServer;
			}
		}

		/// <summary>
		/// Gets the connection options that used for connection with SSRS server.
		/// </summary>
		public ConnectionOptions ConnectionOptions
		{
			get	
			{ 
				return _connectionOptions;
			}
		}

		/// <summary>
		/// Concatenate two groups of characters (directories names) into single string.
		/// </summary>
		/// <param name="addr1"></param>
		/// <param name="addr2"></param>
		/// <returns></returns>
		public static string Combine (string addr1, string addr2)
		{
			if (string.IsNullOrEmpty(addr1))
				return addr2;
			if (string.IsNullOrEmpty(addr2))
				return addr1;
			return (addr1.EndsWith(AltDirectorySeparator) ? addr1 : (addr1 + AltDirectorySeparator)) +
				(addr2.StartsWith(AltDirectorySeparator) ? addr2.Substring(1) : addr2);
		}
		#endregion
		#endregion
	}
}
