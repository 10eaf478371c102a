namespace Verifica_Empalmes.My {
    // The module that Visual Basic's My namespace gives: My.Settings is the part's MySettings.Default.
    internal static class MySettingsProperty {
        internal static MySettings Settings => MySettings.Default;
    }
}
