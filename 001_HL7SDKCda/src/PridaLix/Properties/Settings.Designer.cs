namespace PridaLix.Properties {

    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {

        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default {
            get {
                return defaultInstance;
            }
        }

        /// <summary>Base address of the SIST services; the service name (AAA, AAGC, CVP, GestoreConsenso, Document) is appended.</summary>
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8090/sist/")]
        public string SISTBaseUrl {
            get {
                return ((string)(this["SISTBaseUrl"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("PridaLix")]
        public string NomeApplicativo {
            get {
                return ((string)(this["NomeApplicativo"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string ProduttoreApplicativo {
            get {
                return ((string)(this["ProduttoreApplicativo"]));
            }
        }

        /// <summary>Secret the region issues to the application; it goes into applDigest.</summary>
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string ChiaveApplicativo {
            get {
                return ((string)(this["ChiaveApplicativo"]));
            }
        }

        /// <summary>Folder (relative to the program's folder) holding the doctors' certificates, &lt;CF&gt;.pfx.</summary>
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("pennetta")]
        public string CartellaCertificati {
            get {
                return ((string)(this["CartellaCertificati"]));
            }
        }

        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string PasswordCertificati {
            get {
                return ((string)(this["PasswordCertificati"]));
            }
        }
    }
}
