using System.Configuration;
[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PrintTools.Tests"), System.Runtime.CompilerServices.InternalsVisibleTo("JalraVik.Tests"), System.Runtime.CompilerServices.InternalsVisibleTo("SyvoVio.Tests")]


namespace PrintTools.Properties
{
    /// <summary>The carriers' label sites; the host program's config may point them elsewhere.</summary>
    internal sealed class Settings : ApplicationSettingsBase
    {
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        [ApplicationScopedSetting, DefaultSettingValue("https://epayment.7-11.com.tw/")]
        public string Url711 => (string)this["Url711"];

        [ApplicationScopedSetting, DefaultSettingValue("https://ecfme.famiport.com.tw/")]
        public string UrlFamiPort => (string)this["UrlFamiPort"];

        [ApplicationScopedSetting, DefaultSettingValue("https://ecservice.hilife.com.tw/ecapi/v1/")]
        public string UrlHiLife => (string)this["UrlHiLife"];

        [ApplicationScopedSetting, DefaultSettingValue("https://b2b.cvs.com.tw/")]
        public string Url達康 => (string)this["Url達康"];

        [ApplicationScopedSetting, DefaultSettingValue("https://www.ezship.com.tw/")]
        public string UrlEZSHIP => (string)this["UrlEZSHIP"];
    }
}
