using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;

namespace clsDB
{
    namespace My
    {

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::Microsoft.VisualBasic.HideModuleNameAttribute()]
        [global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
        internal sealed class MySettingsProperty
        {

            [global::System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")]
            internal static global::clsDB.My.MySettings Settings
            {
                get
                {
                    return global::clsDB.My.MySettings.Default;
                }
            }
        }
    }
}
