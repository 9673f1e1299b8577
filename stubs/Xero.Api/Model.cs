// Stand-in for the Xero API client library: the accounting API's organisation, journal and report as the exporter
// reads them (the JSON names are the API's).
using System;
using System.Collections.Generic;
using Newtonsoft.Json;

namespace Xero.Api.Core.Model
{
    public class Organisation
    {
        public string Name { get; set; }
        public int FinancialYearEndDay { get; set; }
        public int FinancialYearEndMonth { get; set; }
    }

    public class Journal
    {
        [JsonProperty("JournalDate")]
        public DateTime Date { get; set; }

        [JsonProperty("JournalNumber")]
        public int Number { get; set; }

        [JsonProperty("JournalLines")]
        public List<Line> Lines { get; set; }
    }

    public class Line
    {
        public string AccountCode { get; set; }
        public string AccountName { get; set; }
        public decimal NetAmount { get; set; }
    }
}

namespace Xero.Api.Core.Model.Reports
{
    public class Report
    {
        public List<ReportRow> Rows { get; set; }
    }

    public class ReportRow
    {
        public List<ReportRow> Rows { get; set; }
        public List<ReportCell> Cells { get; set; }
    }

    public class ReportCell
    {
        public string Value { get; set; }
    }
}
