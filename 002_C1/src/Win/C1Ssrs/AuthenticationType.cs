/*
 * Enumerates the three authentication schemes a caller can select.
 */
using System.Security.Cryptography;
using System.Net.Cache;
using System.Net.Security;

namespace C1.Win.C1Ssrs
{
    public enum AuthenticationType
    {
        Negotiate,
        NTLM,
        Basic
    }
}
