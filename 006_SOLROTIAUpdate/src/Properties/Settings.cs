// Settings of SOLROTIA.Update: the EzUpdate web-service URL, which a host program's .config
// may set under applicationSettings/SOLROTIA.Update.Properties.Settings.
using System.Configuration;

[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SOLROTIA.InstallHelper")]

namespace SOLROTIA.Update.Properties {
    internal sealed class Settings : ApplicationSettingsBase {
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        [ApplicationScopedSetting]
        [SpecialSetting(SpecialSetting.WebServiceUrl)]
        [DefaultSettingValue("http://127.0.0.1:8765/EzUpdate.asmx")]
        public string SOLROTIA_Update_WebServices_EzUpdate_EzUpdate {
            get { return (string)this["SOLROTIA_Update_WebServices_EzUpdate_EzUpdate"]; }
        }
    }
}
