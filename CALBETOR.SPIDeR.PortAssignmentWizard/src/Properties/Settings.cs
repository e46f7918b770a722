using System.Configuration;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Properties {
    /// <summary>
    /// The wizard's user settings. NeedsUpgrade starts true in every new version, so App copies
    /// the previous version's settings once.
    /// </summary>
    internal sealed class Settings : ApplicationSettingsBase {
        private static readonly Settings s_Default = (Settings)Synchronized(new Settings());

        public static Settings Default {
            get { return s_Default; }
        }

        [UserScopedSetting]
        [DefaultSettingValue("True")]
        public bool NeedsUpgrade {
            get { return (bool)this["NeedsUpgrade"]; }
            set { this["NeedsUpgrade"] = value; }
        }
    }
}
