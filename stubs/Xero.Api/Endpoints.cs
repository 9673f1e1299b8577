// Stand-in for the Xero API client library: the journals and reports endpoints of the accounting API.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Xero.Api.Core.Model;
using Xero.Api.Core.Model.Reports;

namespace Xero.Api.Core.Endpoints
{
    /// <summary>Journals, at most 100 a page, numbered above the offset.</summary>
    public class JournalsEndpoint
    {
        private readonly XeroCoreApi _api;
        private readonly int? _offset;

        internal JournalsEndpoint(XeroCoreApi api, int? offset)
        {
            _api = api;
            _offset = offset;
        }

        public JournalsEndpoint Offset(int offset)
        {
            return new JournalsEndpoint(_api, offset);
        }

        public IEnumerable<Journal> Find()
        {
            return _api.Get<Journal>("Journals", "Journals", _offset.HasValue ? "offset=" + _offset.Value : null);
        }
    }

    public class ReportsEndpoint
    {
        private readonly XeroCoreApi _api;

        internal ReportsEndpoint(XeroCoreApi api)
        {
            _api = api;
        }

        /// <summary>The trial balance as at the date.</summary>
        public Report TrailBalance(DateTime date)
        {
            return _api.Get<Report>("Reports/TrialBalance", "Reports", "date=" + date.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)).FirstOrDefault();
        }
    }
}
