// Stand-in for the Xero API client library: the errors an API call answers with.
using System;
using System.Net;

namespace Xero.Api.Infrastructure.Exceptions
{
    public class XeroApiException : Exception
    {
        public XeroApiException(HttpStatusCode code, string message)
            : base((int)code + " " + code + ": " + message)
        {
        }
    }
}

namespace Xero.Api.Core.Response.Exceptions
{
    /// <summary>The API refused the request as invalid (400); the message is its answer.</summary>
    public class ValidationException : Exception
    {
        public ValidationException(string message)
            : base(message)
        {
        }
    }
}
