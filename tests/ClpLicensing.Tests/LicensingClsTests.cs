/*
 * Runs a new LicensingCls for each listed version string through init, check and end, and expects
 * both init and check to refuse.
 */
using ClpLicensing;
using Xunit;

public class LicensingClsTests
{
    [Theory]
    [InlineData("4.1.1")]
    [InlineData("4.1.2")]
    [InlineData("4.1.3")]
    [InlineData("4.1.4")]
    [InlineData("4.1.5")]
    [InlineData("4.1.7")]
    [InlineData("4.1.8")]
    [InlineData("4.0.1.002")]
    public void EveryEditionRunsThroughTheLicenceServerAndIsRefused(string version)
    {
        var licensing = new LicensingCls();
        Assert.False(licensing.LicensingInit(version));
        Assert.False(licensing.LicensingCheck());
        licensing.LicensingEnd();
        // A second end call checks that ending twice throws nothing, since any exception fails the
        // test.
        licensing.LicensingEnd();
    }
}
