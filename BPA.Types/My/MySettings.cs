namespace BPA.Types.My
{
    /// <summary>
    /// The library's settings; it defines none yet, so Default is all that MySettingsProperty reads.
    /// </summary>
    internal sealed partial class MySettings : global::System.Configuration.ApplicationSettingsBase
    {
        private static MySettings defaultInstance = (MySettings)Synchronized(new MySettings());

        public static MySettings Default
        {
            get { return defaultInstance; }
        }
    }
}
