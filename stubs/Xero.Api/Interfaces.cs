// Stand-in for the Xero API client library: the interfaces of its users, tokens, token stores and request signers
// (with the exporter's PMUser, the practice user whose Xero log-in the browser form fills in).
using System;

namespace Xero.Api.Infrastructure.Interfaces
{
    public interface IConsumer
    {
        string ConsumerKey { get; }
        string ConsumerSecret { get; }
    }

    public interface IUser
    {
        string Name { get; }
    }

    public interface IPMUser
    {
        string UserName { get; set; }
        string Password { get; set; }
        string ClientGuid { get; set; }
    }

    public interface IToken
    {
        string UserId { get; set; }
        string OrganisationId { get; set; }
        string ConsumerKey { get; set; }
        string ConsumerSecret { get; set; }
        string TokenKey { get; set; }
        string TokenSecret { get; set; }
        string Session { get; set; }
        DateTime? ExpiresAt { get; set; }
        DateTime? SessionExpiresAt { get; set; }
    }

    /// <summary>Gives the value of a request's Authorization header.</summary>
    public interface IAuthenticator
    {
        string GetSignature(IConsumer consumer, IUser user, IPMUser pmuser, Uri uri, string verb, IConsumer consumer1);
    }

    public interface ITokenStore
    {
        IToken Find(string userId);
        void Add(IToken token);
    }
}
