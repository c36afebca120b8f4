namespace PrintTools.Properties
{
    /// <summary>The HTML page templates of Resources.resx; each has a {{body}} slot for the label or images.</summary>
    internal class Resources
    {
        private static readonly System.Resources.ResourceManager resourceMan = new System.Resources.ResourceManager("PrintTools.Properties.Resources", typeof(Resources).Assembly);

        internal static string _711 => resourceMan.GetString("_711");
        internal static string New711 => resourceMan.GetString("New711");
        internal static string 全家 => resourceMan.GetString("全家");
        internal static string 達康 => resourceMan.GetString("達康");
        internal static string EZSHIP => resourceMan.GetString("EZSHIP");
        internal static string A4 => resourceMan.GetString("A4");
        internal static string A6 => resourceMan.GetString("A6");
    }
}
