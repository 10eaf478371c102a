namespace Importacion_Archivo_Aspirantes.My
{
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Configuration;
    using System.Diagnostics;

    [GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"), EditorBrowsable(EditorBrowsableState.Advanced)]
    internal sealed class MySettings : ApplicationSettingsBase
    {
        private static MySettings defaultInstance = ((MySettings)SettingsBase.Synchronized(new MySettings()));

        public MySettings()
        {
        }

        public static MySettings Default
        {
            get
            {
                return defaultInstance;
            }
        }

        [ApplicationScopedSetting, DebuggerNonUserCode, DefaultSettingValue("Provider=VFPOLEDB.1;Data Source=\"C:\\Program Files\\Example Institute\\SIAE\\aspirant" +
            ".dbf\""), SpecialSetting(SpecialSetting.ConnectionString)]
        public string cadena_conexion
        {
            get
            {
                return (string)this["cadena_conexion"];
            }
        }
    }
}
