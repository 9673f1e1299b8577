// Stand-in for the Xero API client library: the accounting API (api.xro/2.0) as the exporter reads it. Each call
// is a GET signed by the authenticator and answered in JSON; an error answer is thrown as an exception.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using Xero.Api.Core.Endpoints;
using Xero.Api.Core.Model;
using Xero.Api.Core.Response.Exceptions;
using Xero.Api.Infrastructure.Exceptions;
using Xero.Api.Infrastructure.Interfaces;

namespace Xero.Api.Core
{
    public interface IXeroCoreApi
    {
        Organisation Organisation { get; }
        JournalsEndpoint Journals { get; }
        ReportsEndpoint Reports { get; }
    }

    public class XeroCoreApi : IXeroCoreApi
    {
        private readonly string _baseUri;
        private readonly IAuthenticator _auth;
        private readonly IConsumer _consumer;
        private readonly IUser _user;
        private readonly IPMUser _pmuser;

        public XeroCoreApi(string baseUri, IAuthenticator auth, IConsumer consumer, IUser user, IPMUser pmuser)
        {
            _baseUri = baseUri.TrimEnd('/');
            _auth = auth;
            _consumer = consumer;
            _user = user;
            _pmuser = pmuser;
        }

        public string UserAgent { get; set; }

        public Organisation Organisation
        {
            get { return Get<Organisation>("Organisation", "Organisations", null).First(); }
        }

        public JournalsEndpoint Journals
        {
            get { return new JournalsEndpoint(this, null); }
        }

        public ReportsEndpoint Reports
        {
            get { return new ReportsEndpoint(this); }
        }

        /// <summary>GET {base}/api.xro/2.0/{endpoint}?{query}; the answer's list of that name.</summary>
        internal List<T> Get<T>(string endpoint, string listName, string query)
        {
            var uri = new Uri(_baseUri + "/api.xro/2.0/" + endpoint + (string.IsNullOrEmpty(query) ? "" : "?" + query));
            var request = (HttpWebRequest)WebRequest.Create(uri);
            request.Method = "GET";
            request.Accept = "application/json";
            request.UserAgent = UserAgent;
            request.Headers[HttpRequestHeader.Authorization] = _auth.GetSignature(_consumer, _user, _pmuser, uri, "GET", _consumer);

            string body;
            try
            {
                using (var response = request.GetResponse())
                using (var reader = new StreamReader(response.GetResponseStream()))
                {
                    body = reader.ReadToEnd();
                }
            }
            catch (WebException ex) when (ex.Response is HttpWebResponse)
            {
                var response = (HttpWebResponse)ex.Response;
                string error;
                using (var reader = new StreamReader(response.GetResponseStream()))
                {
                    error = reader.ReadToEnd();
                }
                if (response.StatusCode == HttpStatusCode.BadRequest)
                {
                    throw new ValidationException(error);
                }
                throw new XeroApiException(response.StatusCode, error);
            }

            // Xero's dates (/Date(ms+0000)/) are dates of the organisation: read them as they are, not moved to this
            // machine's time zone.
            var settings = new JsonSerializerSettings { DateTimeZoneHandling = DateTimeZoneHandling.Utc };
            var answer = JsonConvert.DeserializeObject<JObject>(body, settings);
            var list = answer[listName];
            return list == null ? new List<T>() : list.ToObject<List<T>>(JsonSerializer.Create(settings));
        }
    }
}
