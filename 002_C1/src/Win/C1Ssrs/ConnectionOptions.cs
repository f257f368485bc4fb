/*
 * Holds the settings a report-server connection is built from: the authentication type, a timeout
 * in milliseconds and an optional network credential. ConnectionBase reads them to pick the
 * binding's client credential type and timeouts, and the user name and password it sends.
 * ConnectInfo packs the credential into one Base64 string for saving and unpacks it again. The
 * ShouldSerialize methods tell a designer whether anything differs from the defaults.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Net;
using System.Globalization;
using System.Text;
using C1.Win.Localization;

namespace C1.Win.C1Ssrs
{
	/// <summary>
	/// Represents connection settings.
	/// </summary>
	public class ConnectionOptions
	{
		/// <summary>
		/// ShouldSerialize compares the fields against these constants, so the field initializers
		/// below and the DefaultValue attributes must keep the same values.
		/// </summary>
		private const AuthenticationType c_DefAuthenticationType = AuthenticationType.NTLM;
		/// <summary>
		/// 600000 milliseconds is ten minutes; ConnectionBase.CreateBinding uses this one value for
		/// the open, close, send and receive timeouts alike.
		/// </summary>
		private const int c_DefTimeout = 600000;

		private NetworkCredential _credential;
		private AuthenticationType _authenticationType = AuthenticationType.NTLM;
		private int _timeout = 600000;

		/// <summary>
		/// Initializes a new instance of the <see cref="ConnectionOptions"/> class.
		/// </summary>
		public ConnectionOptions ()
		{
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="ConnectionOptions"/> class with specified credential.
		/// </summary>
		/// <param name="credential"></param>
		public ConnectionOptions (NetworkCredential credential)
		{
			_credential = credential;
		}

		/// <summary>
		/// Resets connection information.
		/// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetConnectInfo()
        {
            _credential = null;
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        protected bool ShouldSerializeConnectInfo()
        {
            // A credential whose user name, password and domain are all empty counts as absent, so
            // nothing is written for it.
            return _credential != null &&
                (!String.IsNullOrEmpty(_credential.UserName) || !String.IsNullOrEmpty(_credential.Password) || !String.IsNullOrEmpty(_credential.Domain));
        }

		/// <summary>
		/// Gets or sets connection information.
		/// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        [Browsable(false)]
        public string ConnectInfo
        {
            get
            {
                if (_credential == null)
                    return null;

                // Joins user name, password and domain with tabs and Base64-encodes the UTF-16
                // bytes; String.Format turns null fields into empty text. For example, user "u",
                // password "p" and no domain give "u\tp\t", whose trailing tab still yields three
                // parts when the setter splits it.
                return Convert.ToBase64String(Encoding.Unicode.GetBytes(String.Format("{0}\t{1}\t{2}", _credential.UserName, _credential.Password, _credential.Domain)));
            }

            set
            {
                // Null or empty text clears the credential instead of being decoded.
                if (String.IsNullOrEmpty(value))
                {
                    _credential = null;
                    return;
                }

                // Bad Base64, or text with fewer than two tabs so that parts[2] is out of range,
                // lands in the catch, which clears the credential rather than throwing.
                try
                {
                    byte[] byteConnectioInfo = Convert.FromBase64String(value);

                    char[] separator = new char[] { '\t' };
                    string[] parts = Encoding.Unicode.GetString(byteConnectioInfo).Split(separator);

                    _credential = new NetworkCredential(parts[0], parts[1], parts[2]);
                }
                catch
                {
                    _credential = null;
                }
            }
        }
		/// <summary>
		/// Returns true when <b>Credential</b> is empty.
		/// </summary>
		/// <returns></returns>
		internal bool IsCredentialEmpty()
		{
			// The domain is ignored here, so a credential holding only a domain still counts as
			// empty; for Basic authentication CreateBinding then asks for no client credential.
			return _credential == null || (string.IsNullOrEmpty(_credential.UserName) && string.IsNullOrEmpty(_credential.Password));
		}

        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool ShouldSerialize()
        {
            // True when the authentication type or timeout differs from its default, or when a
            // credential has any non-empty field.
            return _authenticationType != c_DefAuthenticationType || _timeout != c_DefTimeout || ShouldSerializeConnectInfo();
        }

        /// <summary>
        /// Gets or sets the authentication type.
        /// </summary>
        [DefaultValue(c_DefAuthenticationType)]
        [C1Description(typeof(AttrStrings), "ConnectionOptions.AuthenticationType", "Specifies the type of authentication used in SSRS connection.")]
        public AuthenticationType AuthenticationType
        {
            get
            {
                return _authenticationType;
            }

            set
            {
                _authenticationType = value;
            }
        }

        /// <summary>
        /// Gets or sets the number of milliseconds to wait for server communications.
        /// </summary>
        [DefaultValue(c_DefTimeout)]
        [C1Description(typeof(AttrStrings), "ConnectionOptions.Timeout", "Specifies the number of milliseconds to wait for server communications.")]
        public int Timeout
        {
            get
            {
                return _timeout;
            }

            set
            {
                _timeout = value;
            }
        }

        /// <summary>
        /// Gets or sets the network credential.
        /// </summary>
        [Browsable(true)]
		[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
		[TypeConverter(typeof(NetworkCredentialTypeConverter))]
		[System.ComponentModel.Editor("C1.Win.C1Document.Design.NetworkCredentialEditor, C1.Win.C1Document.4.Design, Version=4.0.20173.282", typeof(System.Drawing.Design.UITypeEditor))]
        public NetworkCredential Credential
        {
            get
            {
                return _credential;
            }

            set
            {
                _credential = value;
            }
        }

		/// <summary>
        /// Type converter that shows a network credential as a string.
		/// </summary>
        /// <exclude/>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public class NetworkCredentialTypeConverter : TypeConverter
		{
            public override bool CanConvertTo(ITypeDescriptorContext context, Type type)
			{
				if (type == typeof(string))
					return true;
        		return base.CanConvertTo(context, type);
			}

            public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type type)
			{
				if (type == typeof(string))
				{
					NetworkCredential credential = (NetworkCredential)value;
					if (credential == null || string.IsNullOrEmpty(credential.UserName))
						return string.Empty;
					return (string.IsNullOrEmpty(credential.Domain)) ? credential.UserName :
						(credential.Domain + "\\" + credential.UserName);
				}

				return base.ConvertTo(context, culture, value, type);
			}
		}
    }

}
