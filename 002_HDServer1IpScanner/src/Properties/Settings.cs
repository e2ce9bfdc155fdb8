/*
 * Per-user settings kept by ApplicationSettingsBase, reached through one synchronized Default
 * instance; each property reads and writes the stored value under its own name.
 */
using System.Configuration;

namespace HDServer1.IpScanner.Properties
{
    /// <summary>User settings: the chosen network interface and the ping timeout (ms).</summary>
    internal sealed class Settings : ApplicationSettingsBase
    {
        /// <summary>
        /// Synchronized makes this instance usable from more than one thread.
        /// </summary>
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        [UserScopedSetting, DefaultSettingValue("")]
        public string network_interface
        {
            get { return (string)this["network_interface"]; }
            set { this["network_interface"] = value; }
        }

        /// <summary>
        /// Until the user saves a value, this reads as 200.
        /// </summary>
        [UserScopedSetting, DefaultSettingValue("200")]
        public int ping_timeout
        {
            get { return (int)this["ping_timeout"]; }
            set { this["ping_timeout"] = value; }
        }
    }
}
