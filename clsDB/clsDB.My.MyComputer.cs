/*
 * Exposes the Visual Basic My.Computer object for this project by deriving from the library's
 * Computer class. The hidden parameterless constructor only calls the base constructor, so every
 * device feature comes from Computer itself.
 */
using Microsoft.VisualBasic;
using System.ComponentModel;
using System.Diagnostics;

namespace clsDB
{
    namespace My
    {
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer {
        
        [global::System.Diagnostics.DebuggerHiddenAttribute()]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
        public MyComputer() : 
                base() {
        }
    }
}
}
