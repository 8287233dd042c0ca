using Xunit;
using L = V5TCP.V5TCP;

public class CipherTests
{
    [Fact]
    public void EncGivesBase64ThatDecTurnsBack()
    {
        string e = L.enc("PIN 1234 ärger");
        Assert.NotEqual("PIN 1234 ärger", e);
        System.Convert.FromBase64String(e);
        Assert.Equal("PIN 1234 ärger", L.dec(e));
    }

    [Fact]
    public void DecAnswersMinusOneOnBadInput()
    {
        Assert.Equal("-1", L.dec("not base64!"));
        Assert.Equal("-1", L.dec("QUJDREVGR0hJSktMTU5PUA=="));   // base64, but no cipher text of this key
        Assert.Equal("", L.dec(null));
    }
}
