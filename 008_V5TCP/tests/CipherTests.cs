using Xunit;
public class CipherTests
{
    [Fact]
    public void EncDecRoundTrip()
    {
        Assert.Equal("hello", V5TCP.V5TCP.dec(V5TCP.V5TCP.enc("hello")));
    }
}
