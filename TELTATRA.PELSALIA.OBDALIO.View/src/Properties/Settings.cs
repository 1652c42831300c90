namespace TELTATRA.PELSALIA.OBDALIO.View.Properties
{
    using System.ComponentModel;
    using System.Configuration;

    public sealed partial class Settings
    {
        public Settings()
        {
            SettingsSaving += Settings_SettingsSaving;
        }

        /// <summary>
        /// Mono's settings provider saves a setting that still holds its default value as an empty
        /// value, so every value is set before the save to have it written as it is.
        /// </summary>
        private void Settings_SettingsSaving(object sender, CancelEventArgs e)
        {
            foreach (SettingsPropertyValue value in PropertyValues)
                value.PropertyValue = value.PropertyValue;
        }
    }
}
