namespace Prinevia.Catalog.Properties {
    
    
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.7.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default => defaultInstance;
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://services.plate-lookup.example/nhs/kenteken/services.asmx")]
        public string Prinevia_Catalog_wsHbaseKenteken_Kenteken {
            get {
                return ((string)(this["Prinevia_Catalog_wsHbaseKenteken_Kenteken"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.WebServiceUrl)]
        [global::System.Configuration.DefaultSettingValueAttribute("http://services.parts-catalogue.example/autotypestam_nl-NL/wshbase.asmx")]
        public string Prinevia_Catalog_wsHbaseWsHbase_WsHbase {
            get {
                return ((string)(this["Prinevia_Catalog_wsHbaseWsHbase_WsHbase"]));
            }
        }
    }
}
