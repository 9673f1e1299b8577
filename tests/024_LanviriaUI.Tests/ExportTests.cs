/*
 * Runs the LanviriaUI export as a separate process against a XeroData setup and checks its CSV
 * output, its recorded requests and its databases. Data builds that setup with an Organisation
 * answer shared by every test and stores the G1 token. Journal builds one journal in the API's
 * JSON form. Run's argument string follows the order in the class summary, so its last two words
 * switch journal and client modes. The token tests use the store directly.
 */
using System;
using System.IO;
using System.Linq;
using Xero.Api.Example.TokenStores;
using Xero.Api.Infrastructure.OAuth;
using Xunit;

namespace Lanviria.UI.Tests
{
    /// <summary>
    /// The export's jobs, each run as the program from its start (startDate endDate refNo group user clientGuid
    /// journal client) against a Xero API on this machine, with the user's token already in the store.
    /// </summary>
    public class ExportTests
    {
        private const string Organisation = "{\"Organisations\":[{\"Name\":\"Demo Ltd\",\"FinancialYearEndDay\":31,\"FinancialYearEndMonth\":12}]}";

        private static XeroData Data(Func<string, string> answers)
        {
            // Any path starting with the Organisation endpoint gets the Demo Ltd answer, whatever
            // its query; every other path goes to the test's own function. The XeroData is built
            // before the token is added, and the token expires thirty minutes from now.
            var data = new XeroData(path => path.StartsWith("/api.xro/2.0/Organisation") ? Organisation : answers(path));
            new OLEDBTokenStore("G1").Add(new Token { UserId = "ADMINISTRATOR", OrganisationId = "O1", ConsumerKey = "CK", ConsumerSecret = "CS", TokenKey = "TK", TokenSecret = "TS", ExpiresAt = DateTime.Now.AddMinutes(30) });
            return data;
        }

        private static string Journal(int number, string date, string code, string name, decimal amount)
        {
            // JournalDate uses the /Date(ms+0000)/ form, counting milliseconds since the Unix
            // epoch. For example, number 7, account 200 and amount -1 give JournalNumber 7 with
            // one line on 200 and NetAmount -1.
            return "{\"JournalNumber\":" + number + ",\"JournalDate\":\"/Date(" + (long)(DateTime.Parse(date) - new DateTime(1970, 1, 1)).TotalMilliseconds + "+0000)/\","
                + "\"JournalLines\":[{\"AccountCode\":\"" + code + "\",\"AccountName\":\"" + name + "\",\"NetAmount\":" + amount + "}]}";
        }

        [Fact]
        public void TokenStoreFindsTheClientsTokenItSaved()
        {
            using (new XeroData(path => ""))
            {
                var expires = new DateTime(2030, 1, 2, 3, 4, 5);
                new OLEDBTokenStore("G1").Add(new Token { UserId = "ADMINISTRATOR", OrganisationId = "O1", TokenKey = "TK", TokenSecret = "TS", ExpiresAt = expires });

                var token = new OLEDBTokenStore("G1").Find("ADMINISTRATOR");

                Assert.Equal("TK", token.TokenKey);
                Assert.Equal(expires, token.ExpiresAt);
                // The same user under client G2 finds nothing, so tokens are kept per client guid.
                Assert.Null(new OLEDBTokenStore("G2").Find("ADMINISTRATOR"));
            }
        }

        [Fact]
        public void AnotherClientsTokenForTheSameOrganisationKeepsThisClientsToken()
        {
            using (new XeroData(path => ""))
            {
                new OLEDBTokenStore("G1").Add(new Token { UserId = "ADMINISTRATOR", OrganisationId = "O1", TokenKey = "TK1", TokenSecret = "TS1", ExpiresAt = DateTime.Now.AddMinutes(30) });
                new OLEDBTokenStore("G2").Add(new Token { UserId = "ADMINISTRATOR", OrganisationId = "O1", TokenKey = "TK2", TokenSecret = "TS2", ExpiresAt = DateTime.Now.AddMinutes(30) });

                Assert.Equal("TK1", new OLEDBTokenStore("G1").Find("ADMINISTRATOR").TokenKey);
                Assert.Equal("TK2", new OLEDBTokenStore("G2").Find("ADMINISTRATOR").TokenKey);
            }
        }

        [Fact]
        public void TrialBalanceIsWrittenAsDebitsAndCredits()
        {
            const string report = "{\"Reports\":[{\"Rows\":[{\"RowType\":\"Header\",\"Cells\":[{\"Value\":\"Account\"}]},{\"RowType\":\"Section\",\"Rows\":["
                + "{\"Cells\":[{\"Value\":\"Sales (200)\"},{\"Value\":\"\"},{\"Value\":\"\"},{\"Value\":\"\"},{\"Value\":\"1250.50\"}]},"
                + "{\"Cells\":[{\"Value\":\"Bank, main (090)\"},{\"Value\":\"\"},{\"Value\":\"\"},{\"Value\":\"1250.50\"},{\"Value\":\"\"}]},"
                + "{\"Cells\":[{\"Value\":\"Total\"},{\"Value\":\"\"},{\"Value\":\"\"},{\"Value\":\"1250.50\"},{\"Value\":\"1250.50\"}]}]}]}]}";
            using (var data = Data(path => path == "/api.xro/2.0/Reports/TrialBalance?date=2026-12-31" ? report : ""))
            {
                data.Run("2026-01-01 2026-12-31 42 false ADMINISTRATOR G1 false false");

                // The code comes from the parentheses, the comma in the bank's name becomes a
                // slash, and the space before the parenthesis stays. The fourth cell fills the
                // debit column and the fifth fills credit. The Total row is not written, and 090
                // comes before 200 although the report lists Sales first. The stored key TK must
                // appear as oauth_token in a request.
                Assert.Equal(new[] { "090,Bank/ main ,1250.50,", "200,Sales ,,1250.50" }, File.ReadAllLines(data.Csv(42)));
                Assert.Contains(data.Requests, r => r.Contains("oauth_token=\"TK\""));
            }
        }

        [Fact]
        public void JournalsOfThePeriodAreSummedByAccountOverEveryPage()
        {
            var page1 = string.Join(",", Enumerable.Range(1, 100).Select(n => Journal(n, "2026-06-01", "200", "Sales", -1m)));
            var page2 = Journal(101, "2026-12-31", "090", "Bank", 5m) + "," + Journal(102, "2027-01-01", "090", "Bank", 7m);
            // Journals gets page one, offset=100 gets page two, and any other path gets an empty
            // Journals list.
            using (var data = Data(path => "{\"Journals\":[" + (path == "/api.xro/2.0/Journals" ? page1 : path == "/api.xro/2.0/Journals?offset=100" ? page2 : "") + "]}"))
            {
                data.Run("2026-01-01 2026-12-31 43 false ADMINISTRATOR G1 true false");

                // Page one's 100 journals of -1 on 200 sum to a credit of 100. On 090, journal 101
                // (5, on the period's last day) counts and journal 102 (7, a day later) does not,
                // giving a debit of 5.
                Assert.Equal(new[] { "090,Bank,5,", "200,Sales,,100" }, File.ReadAllLines(data.Csv(43)));
            }
        }

        [Fact]
        public void ClientModeRecordsTheOrganisationsNameAndExportsNothing()
        {
            using (var data = Data(path => ""))
            {
                data.Query("KeyAccounts.mdb", "INSERT INTO ImportLink (CompGUID, [Type]) VALUES ('G1', 7)");

                data.Run("2026-01-01 2026-12-31 44 false ADMINISTRATOR G1 false true");

                // In client mode the organisation's name goes into the ImportLink row for G1, and
                // no CSV is made for refNo 44.
                Assert.Equal("Demo Ltd", data.Query("KeyAccounts.mdb", "SELECT XeroComp FROM ImportLink WHERE CompGUID = 'G1'"));
                Assert.False(File.Exists(data.Csv(44)));
            }
        }
    }
}
