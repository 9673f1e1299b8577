using System;
using Xero.Api.Example.TokenStores;
using Xero.Api.Infrastructure.OAuth;
using Xunit;

namespace Lanviria.UI.Tests
{
    public class TokenStoreMendTests
    {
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
    }
}
