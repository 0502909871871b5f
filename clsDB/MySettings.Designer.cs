namespace clsDB
{
    namespace My
    {
        // The settings class that My.Settings (MySettingsProperty) hands out; the library keeps no settings of its own.
        [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
        internal sealed partial class MySettings : global::System.Configuration.ApplicationSettingsBase
        {
            private static MySettings defaultInstance = ((MySettings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings())));

            public static MySettings Default
            {
                get { return defaultInstance; }
            }
        }
    }
}
