namespace ObviLio.Properties {
    
    
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.4.0.0")]
    internal sealed class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance;

        public Settings() {
            vvgzcdvuw.ayfzkyyzp();
        }

        static Settings() {
            calgppqwb.elwxpdkze();
            defaultInstance = ((Settings)(global::System.Configuration.SettingsBase.Synchronized(new Settings())));
        }

        public static Settings Default {
            get {
                voalpkdmw.xpsvzfeng();
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string VersionTTEK {
            get {
                wffpfyocs.tvmopbwlz();
                return ((string)(this["VersionTTEK"]));
            }
            set {
                bhtfbtuvu.ljwoeeozm();
                this["VersionTTEK"] = value;
            }
        }
    }
}
