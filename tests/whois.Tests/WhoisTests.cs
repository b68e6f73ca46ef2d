/*
 * Checks the static parsing helpers of Whois without network access. The tests cover how typed
 * input becomes a bare domain and how its top-level label is taken. They also cover reading an
 * IANA reply for a TLD's whois server, recognising a not-found answer, and choosing contact info
 * from a registry reply. Each helper is called directly, and its return value and out parameters
 * are asserted.
 */
using Xunit;

namespace whois.Tests
{
    /// <summary>
    /// The parsing rules of Whois that the lookups rest on.
    /// </summary>
    public class WhoisTests
    {
        [Theory]
        [InlineData("HTTPS://www.Example.com/a/b", "example.com")]
        [InlineData(" www.example.co.uk ", "example.co.uk")]
        [InlineData("example.com/", "example.com")]
        public void SanitizeDomainLeavesTheBareDomain(string typed, string domain)
        {
            Assert.Equal(domain, Whois.SanitizeDomain(typed));
        }

        [Fact]
        public void TopLevelDomainIsTheLastLabelOrEmpty()
        {
            Assert.Equal("uk", Whois.GetTopLevelDomain("example.co.uk"));
            // A name with no dot gives an empty string, not the whole name.
            Assert.Equal("", Whois.GetTopLevelDomain("example"));
        }

        [Fact]
        public void IanaResponseWithABlankWhoisLineHasNoServer()
        {
            string server, error;
            // A "whois:" line holding only spaces counts as no server: the call returns false,
            // leaves server empty and quotes the TLD in the error.
            Assert.False(Whois.ParseIanaResponseForTldWhoisServer("xy", "domain:       xy\r\nwhois:        \r\nstatus:       active\r\n", out server, out error));
            Assert.Equal("", server);
            Assert.Contains("\"xy\"", error);
            // The padded value after "whois:" comes back trimmed.
            Assert.True(Whois.ParseIanaResponseForTldWhoisServer("de", "whois:        whois.denic.de\r\n", out server, out error));
            Assert.Equal("whois.denic.de", server);
        }

        [Theory]
        [InlineData("%error 230 no entries found", true)]
        [InlineData("domain name: example.com\r\nstatus: ok", false)]
        public void IsDomainAvailableKnowsTheNotFoundAnswers(string response, bool available)
        {
            Assert.Equal(available, Whois.IsDomainAvailable("example.com", response));
        }

        [Fact]
        public void ContactInfoWithoutReferralIsTheRegistryReply()
        {
            string contactInfo, error;
            // A reply with no referral line is passed through unchanged as the contact info.
            Assert.True(Whois.ParseTldResponseForDomainContactInfo("example.de", "domain: example.de\r\nstatus: connect", "whois.denic.de", out contactInfo, out error));
            Assert.Equal("domain: example.de\r\nstatus: connect", contactInfo);
        }

        [Fact]
        public void UnreachableReferralKeepsTheRegistryReply()
        {
            string contactInfo, error;
            // The referral names a host under the reserved .invalid domain, which cannot resolve,
            // so the call returns false but still keeps the registry reply and sets an error.
            Assert.False(Whois.ParseTldResponseForDomainContactInfo("example.com", "whois server: unreachable.invalid\r\n", "whois.verisign-grs.com", out contactInfo, out error));
            Assert.Equal("whois server: unreachable.invalid\r\n", contactInfo);
            Assert.NotEqual("", error);
        }
    }
}
