// Stand-in for the Xero API client library: OAuth 1.0a request signing (RFC 5849), HMAC-SHA1 for a public
// application and RSA-SHA1 with the certificate's private key for a private one. Each gives the value of the
// Authorization header.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Web;
using Xero.Api.Infrastructure.Interfaces;

namespace Xero.Api.Infrastructure.OAuth.Signing
{
    public abstract class OAuthSigner
    {
        protected abstract string Method { get; }

        protected abstract string Sign(IToken token, string baseString);

        protected string CreateHeader(IToken token, Uri uri, string verb, string verifier, bool renewToken, string callback)
        {
            var oauth = new SortedDictionary<string, string>(StringComparer.Ordinal)
            {
                { "oauth_consumer_key", token.ConsumerKey },
                { "oauth_nonce", Guid.NewGuid().ToString("N") },
                { "oauth_signature_method", Method },
                { "oauth_timestamp", ((long)(DateTime.UtcNow - new DateTime(1970, 1, 1)).TotalSeconds).ToString() },
                { "oauth_version", "1.0" }
            };
            if (!string.IsNullOrEmpty(token.TokenKey)) oauth["oauth_token"] = token.TokenKey;
            if (!string.IsNullOrEmpty(verifier)) oauth["oauth_verifier"] = verifier;
            if (!string.IsNullOrEmpty(callback)) oauth["oauth_callback"] = callback;
            if (renewToken && !string.IsNullOrEmpty(token.Session)) oauth["oauth_session_handle"] = token.Session;

            // The signed parameters are the oauth ones and those of the query, encoded, then sorted.
            var query = HttpUtility.ParseQueryString(uri.Query);
            var parameters = oauth.Select(p => Encode(p.Key) + "=" + Encode(p.Value))
                .Concat(query.AllKeys.Where(k => k != null).SelectMany(k => query.GetValues(k).Select(v => Encode(k) + "=" + Encode(v))))
                .OrderBy(p => p, StringComparer.Ordinal);
            var baseUri = uri.GetLeftPart(UriPartial.Path);
            var baseString = verb.ToUpperInvariant() + "&" + Encode(baseUri) + "&" + Encode(string.Join("&", parameters));

            oauth["oauth_signature"] = Sign(token, baseString);
            return "OAuth " + string.Join(", ", oauth.Select(p => Encode(p.Key) + "=\"" + Encode(p.Value) + "\""));
        }

        /// <summary>Percent-encoding of RFC 3986 (unreserved characters stay).</summary>
        protected static string Encode(string value)
        {
            var sb = new StringBuilder();
            foreach (var b in Encoding.UTF8.GetBytes(value ?? ""))
            {
                var c = (char)b;
                if ((c >= 'A' && c <= 'Z') || (c >= 'a' && c <= 'z') || (c >= '0' && c <= '9') || "-._~".IndexOf(c) >= 0)
                    sb.Append(c);
                else
                    sb.Append('%').Append(b.ToString("X2"));
            }
            return sb.ToString();
        }
    }

    public class HmacSha1Signer : OAuthSigner
    {
        protected override string Method { get { return "HMAC-SHA1"; } }

        public string CreateSignature(IToken token, Uri uri, string verb, string verifier, string callback)
        {
            return CreateHeader(token, uri, verb, verifier, false, callback);
        }

        protected override string Sign(IToken token, string baseString)
        {
            using (var hmac = new HMACSHA1(Encoding.ASCII.GetBytes(Encode(token.ConsumerSecret) + "&" + Encode(token.TokenSecret))))
            {
                return Convert.ToBase64String(hmac.ComputeHash(Encoding.ASCII.GetBytes(baseString)));
            }
        }
    }

    public class RsaSha1Signer : OAuthSigner
    {
        private X509Certificate2 _certificate;

        protected override string Method { get { return "RSA-SHA1"; } }

        public string CreateSignature(X509Certificate2 certificate, IToken token, Uri uri, string verb, string verifier, bool renewToken, string callback)
        {
            _certificate = certificate;
            return CreateHeader(token, uri, verb, verifier, renewToken, callback);
        }

        protected override string Sign(IToken token, string baseString)
        {
            var key = (RSACryptoServiceProvider)_certificate.PrivateKey;
            return Convert.ToBase64String(key.SignData(Encoding.ASCII.GetBytes(baseString), new SHA1CryptoServiceProvider()));
        }
    }
}
