using System;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using Xunit;
using L = V5TCP.V5TCP;

namespace System.Runtime.CompilerServices { internal sealed class ModuleInitializerAttribute : Attribute { } }

public class HostTests
{
    /// <summary>Mono keeps HKLM in files under MONO_REGISTRY_PATH: these tests get a fresh folder of their own
    /// before anything in this process touches the registry.</summary>
    [System.Runtime.CompilerServices.ModuleInitializer]
    internal static void OwnRegistry()
    {
        string dir = Path.Combine(Path.GetTempPath(), "v5tcp-registry-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", dir);
    }

    [Fact]
    public void VerGivesTheLibraryVersion() => Assert.Equal("3.03", L.ver());

    [Fact]
    public void GetIPsListsThisMachinesIPv4Addresses()
    {
        var mine = NetworkInterface.GetAllNetworkInterfaces().SelectMany(n => n.GetIPProperties().UnicastAddresses).Select(a => a.Address.ToString());
        foreach (string ip in L.getIPs().Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries))
        {
            Assert.True(L.isIPValid(ip), ip);
            Assert.Contains(ip, mine);
        }
    }

    [Fact]
    public void NicSummaryWrapsALongNameWhole()
    {
        string nic = "Intel(R) Ethernet Connection I219-LM #2 abcdef";
        Assert.StartsWith("  NIC: " + nic.Substring(0, 35) + "\r\n         " + nic.Substring(35) + "\r\n", new V5TCP.cNIC { nic = nic }.getNicSummary());
    }

    [Fact]
    public void IsIPValidTakesOnlyFourPartIPv4Addresses()
    {
        Assert.True(L.isIPValid("127.0.0.1"));
        Assert.False(L.isIPValid("COM1"));
        Assert.False(L.isIPValid("10.0.1"));
        Assert.False(L.isIPValid("10.0.0.256"));
    }

    [Fact]
    public void RegistryHelpersKeepValuesUnderTheKey()
    {
        var v = new L();
        v.initReg(@"Software\V5TCP.Tests");
        Assert.Equal("", v.rGet("port"));
        v.rSet("port", "COM3");
        v.rSet("wait", "2000");
        Assert.Equal("COM3", v.rGet("port"));
        Assert.True(v.rCheck("port", "com3"));
        Assert.False(v.rCheck("port", "COM4"));
        Assert.Equal(2000, v.rGetInt("wait"));
        Assert.Equal(0, v.rGetInt("missing"));
        Assert.True(Directory.EnumerateFiles(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "*", SearchOption.AllDirectories).Any());
    }
}
