namespace vbaLayer.My
{
    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    [System.Diagnostics.DebuggerNonUserCode]
    [Microsoft.VisualBasic.HideModuleName]
    static class MySettingsProperty
    {
        [System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
        internal static global::vbaLayer.My.MySettings Settings
        {
            get
            {
                return global::vbaLayer.My.MySettings.Default;
            }
        }
    }
}
