// Stand-in for the Xero API client library: the OAuth 1.0a user, consumer and token types, and the token calls of
// a public application (request token, then access token for the verifier the user was shown).
using System;
using System.Collections.Specialized;
using System.IO;
using System.Net;
using System.Web;
using Xero.Api.Infrastructure.Interfaces;
using Xero.Api.Infrastructure.OAuth.Signing;

namespace Xero.Api.Infrastructure.OAuth
{
    public class ApiUser : IUser
    {
        public string Name { get; set; }
    }

    public class PMUser : IPMUser
    {
        public string UserName { get; set; }
        public string Password { get; set; }
        public string ClientGuid { get; set; }
    }

    public class Consumer : IConsumer
    {
        public Consumer(string consumerKey, string consumerSecret)
        {
            ConsumerKey = consumerKey;
            ConsumerSecret = consumerSecret;
        }

        public string ConsumerKey { get; private set; }
        public string ConsumerSecret { get; private set; }
    }

    public class Token : IToken
    {
        public string UserId { get; set; }
        public string OrganisationId { get; set; }
        public string ConsumerKey { get; set; }
        public string ConsumerSecret { get; set; }
        public string TokenKey { get; set; }
        public string TokenSecret { get; set; }
        public string Session { get; set; }
        public DateTime? ExpiresAt { get; set; }
        public DateTime? SessionExpiresAt { get; set; }
    }

    /// <summary>The token calls under {baseUri}/oauth, signed with the consumer's secret (HMAC-SHA1).</summary>
    public class OAuthTokens
    {
        private readonly string _baseUri;

        public OAuthTokens(string baseUri)
        {
            _baseUri = baseUri.TrimEnd('/');
        }

        /// <summary>The page where the user grants the request token and is shown the verifier.</summary>
        public string AuthorizeUri(IToken requestToken)
        {
            return _baseUri + "/oauth/Authorize?oauth_token=" + Uri.EscapeDataString(requestToken.TokenKey);
        }

        public IToken GetRequestToken(IConsumer consumer, string callback)
        {
            var token = new Token { ConsumerKey = consumer.ConsumerKey, ConsumerSecret = consumer.ConsumerSecret };
            return Call("/oauth/RequestToken", token, null, callback);
        }

        public IToken GetAccessToken(IToken requestToken, string verifier)
        {
            return Call("/oauth/AccessToken", requestToken, verifier, null);
        }

        private IToken Call(string path, IToken token, string verifier, string callback)
        {
            var uri = new Uri(_baseUri + path);
            var request = (HttpWebRequest)WebRequest.Create(uri);
            request.Method = "GET";
            request.Headers[HttpRequestHeader.Authorization] = new HmacSha1Signer().CreateSignature(token, uri, "GET", verifier, callback);

            NameValueCollection answer;
            using (var response = (HttpWebResponse)request.GetResponse())
            using (var reader = new StreamReader(response.GetResponseStream()))
            {
                answer = HttpUtility.ParseQueryString(reader.ReadToEnd());
            }

            var now = DateTime.Now;
            return new Token
            {
                UserId = token.UserId,
                ConsumerKey = token.ConsumerKey,
                ConsumerSecret = token.ConsumerSecret,
                TokenKey = answer["oauth_token"],
                TokenSecret = answer["oauth_token_secret"],
                OrganisationId = answer["xero_org_muid"],
                Session = answer["oauth_session_handle"],
                ExpiresAt = Seconds(now, answer["oauth_expires_in"]),
                SessionExpiresAt = Seconds(now, answer["oauth_authorization_expires_in"])
            };
        }

        private static DateTime? Seconds(DateTime from, string seconds)
        {
            int n;
            return int.TryParse(seconds, out n) ? from.AddSeconds(n) : (DateTime?)null;
        }
    }
}
