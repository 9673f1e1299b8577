/*
 * Signs requests with an RSA-SHA1 signature made from an X509 certificate, which is either loaded
 * from a file with an optional password or passed in already built. GetSignature builds a token
 * from the consumer's key and secret and hands it to RsaSha1Signer together with the certificate,
 * the URI and the HTTP verb.
 */
using System.Security.Cryptography.X509Certificates;
using Xero.Api.Infrastructure.Interfaces;
using Xero.Api.Infrastructure.OAuth;
using Xero.Api.Infrastructure.OAuth.Signing;

namespace Xero.Api.Lanviria.Application.Private
{
    /// <seealso cref="Xero.Api.Infrastructure.Interfaces.IAuthenticator" />
    public class PrivateAuthenticator : IAuthenticator
    {
        private readonly X509Certificate2 _certificate;

        public PrivateAuthenticator(string certificatePath)
            : this(certificatePath, "")
        {
        }

        public PrivateAuthenticator(
            string certificatePath,
            string certificatePassword = "")
        {
            _certificate = new X509Certificate2();
            // The private key is placed in the machine key set rather than in the current user's
            // key store.
            _certificate.Import(certificatePath, certificatePassword, X509KeyStorageFlags.MachineKeySet);
        }

        public PrivateAuthenticator(X509Certificate2 certificate)
        {
            _certificate = certificate;
        }

        public string GetSignature(IConsumer consumer, IUser user, IPMUser pmuser, System.Uri uri, string verb, IConsumer consumer1)
        {
            // The consumer key also serves as the token key, so the signature depends only on the
            // consumer and the certificate.
            var token = new Token
            {
                ConsumerKey    = consumer.ConsumerKey,
                ConsumerSecret = consumer.ConsumerSecret,
                TokenKey       = consumer.ConsumerKey
            };

            var signer = new RsaSha1Signer();
            // The signer receives the certificate itself, so the certificate's private key
            // produces the signature.
            return signer.CreateSignature(_certificate, 
                token, uri, verb, null, false, null);
        }
        public X509Certificate Certificate { get { return _certificate; } }

        public IToken GetToken(IConsumer consumer, IUser user, IPMUser pmuser)
        {
            return null;
        }

        public IUser User { get; set; }
    }
}
