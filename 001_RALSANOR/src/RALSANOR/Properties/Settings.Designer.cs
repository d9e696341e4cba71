namespace PROSCAN.Properties
{
    /// <summary>
    /// The web API addresses, read from the applicationSettings section of the program's config.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("https://erp-service.example/erpapi/api/Login/userlogin/")]
        public string LoginUrl
        {
            get { return ((string)(this["LoginUrl"])); }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("https://erp-service.example/erpapi/api/CallEntry/filalmstr/")]
        public string StatusUrl
        {
            get { return ((string)(this["StatusUrl"])); }
        }
    }
}
