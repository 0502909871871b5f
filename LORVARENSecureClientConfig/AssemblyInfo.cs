using System.Resources;
using System.Runtime.InteropServices;

[assembly: NeutralResourcesLanguageAttribute("en")]
[assembly: ComVisible(false)]
