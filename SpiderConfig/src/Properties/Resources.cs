using System.Resources;

namespace SpiderConfig.Properties
{
    /// <summary>
    /// The strings of Resources.resx.
    /// </summary>
    internal static class Resources
    {
        private static readonly ResourceManager Manager = new ResourceManager(typeof(Resources));

        /// <summary>
        /// Year shown after the copyright in the About box.
        /// </summary>
        internal static string BuildYear
        {
            get { return Manager.GetString("BuildYear"); }
        }
    }
}
