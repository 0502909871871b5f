/*
 * Declares the application object for the Visual Basic My namespace in this project. It derives
 * from ApplicationBase and is hidden from editors, and its empty constructor adds nothing to the
 * base setup.
 */
using Microsoft.VisualBasic;
using System.ComponentModel;
using System.Diagnostics;
using System.Windows.Forms;

namespace clsDB
{
    namespace My
    {
[global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0"), global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Never)]
	internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.ApplicationBase
        {

		[global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
		public MyApplication()
		{
		}
	}
}
}
