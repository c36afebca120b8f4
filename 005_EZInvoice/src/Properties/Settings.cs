[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("EZInvoice.Tests")]

namespace EZInvoice.Properties
{
    internal sealed class Settings : System.Configuration.ApplicationSettingsBase
    {
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        /// <summary>The exchange-rate service dtExchangeRate reads; the host program's config may point it elsewhere.</summary>
        [System.Configuration.ApplicationScopedSetting]
        [System.Configuration.DefaultSettingValue("https://tw.rter.info/capi.php")]
        public string ExchangeRateUrl => (string)this["ExchangeRateUrl"];
    }
}
