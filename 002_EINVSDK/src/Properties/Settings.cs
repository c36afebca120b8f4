[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("EINVSDK.Tests")]

namespace EINV.SDK.Properties
{
    internal sealed class Settings : System.Configuration.ApplicationSettingsBase
    {
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        /// <summary>Base address of the e-invoice platform's API; the host program's config may set it.</summary>
        [System.Configuration.ApplicationScopedSetting]
        [System.Configuration.DefaultSettingValue("http://127.0.0.1:8800")]
        public string APIURL => (string)this["APIURL"];
    }
}
