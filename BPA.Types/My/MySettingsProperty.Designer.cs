namespace BPA.Types.My
{
    [global::Microsoft.VisualBasic.HideModuleName()]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
    internal sealed class MySettingsProperty
    {
        [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
        internal static global::BPA.Types.My.MySettings Settings
        {
            get
            {
                return global::BPA.Types.My.MySettings.Default;
            }
        }
    }
}
