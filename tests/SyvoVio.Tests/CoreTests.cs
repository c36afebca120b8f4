/*
 * Checks that the SyvoVio helpers make a Hi-Life PDF at a given file path and a FamilyMart PDF as
 * bytes, with both carrier URLs pointed at a local CarrierLabels host.
 */
using System.IO;
using LoopbackHosts;
using Xunit;

public class CoreTests
{
    [Fact]
    public void HiLifeAndFamilyMartLabels_AreMadeAsPdf()
    {
        using (var carriers = new CarrierLabels())
        {
            PrintTools.Properties.Settings.Default["UrlHiLife"] = carriers.Url;
            PrintTools.Properties.Settings.Default["UrlFamiPort"] = carriers.Url;
            string path = Path.GetTempFileName();
            SyvoVio.Core.產生萊爾富出貨單PDF("H1", path);
            Assert.StartsWith("%PDF", File.ReadAllText(path));
            Assert.StartsWith("%PDF", System.Text.Encoding.ASCII.GetString(SyvoVio.Core.產生全家出貨單PDF("F1")));
        }
    }
}
