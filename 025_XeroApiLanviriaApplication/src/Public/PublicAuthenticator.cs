using System;
using Xero.Api.Infrastructure.Interfaces;
using Xero.Api.Infrastructure.OAuth;
using Xero.Api.Infrastructure.OAuth.Signing;

namespace Xero.Api.Lanviria.Application.Public
{
    /// <summary>
    /// Signs each request with the user's token from the store. Without a token, or once it has expired, the user
    /// signs in anew: FrmBrowser fills in the practice user's Xero log-in, picks the client's organisation and reads
    /// the verifier, which buys the token that is then stored.
    /// </summary>
    public class PublicAuthenticator : IAuthenticator
    {
        private readonly OAuthTokens _tokens;
        private readonly string _callbackUri;
        private readonly ITokenStore _store;

        public PublicAuthenticator(string baseUri, string callbackUri, ITokenStore store)
        {
            _tokens = new OAuthTokens(baseUri);
            _callbackUri = callbackUri;
            _store = store;
        }

        public string GetSignature(IConsumer consumer, IUser user, IPMUser pmuser, Uri uri, string verb, IConsumer consumer1)
        {
            return new HmacSha1Signer().CreateSignature(GetToken(consumer, user, pmuser), uri, verb, null, null);
        }

        public IToken GetToken(IConsumer consumer, IUser user, IPMUser pmuser)
        {
            IToken token = _store.Find(user.Name);
            if (token != null && token.ExpiresAt > DateTime.Now)
            {
                return token;
            }

            IToken requestToken = _tokens.GetRequestToken(consumer, _callbackUri);
            using (FrmBrowser browser = new FrmBrowser())
            {
                browser.Navigate = _tokens.AuthorizeUri(requestToken);
                browser.UserEmail = pmuser.UserName;
                browser.Password = pmuser.Password;
                browser.ClientGUID = pmuser.ClientGuid;
                browser.Shown += (sender, e) => browser.XeroNavigate();
                browser.ShowDialog();

                token = _tokens.GetAccessToken(requestToken, browser.PinReturn);
            }
            token.UserId = user.Name;
            _store.Add(token);
            return token;
        }
    }
}
