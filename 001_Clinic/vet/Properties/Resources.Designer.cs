namespace clinic.Properties
{
    /// <summary>
    /// The images in Resources.resx.
    /// </summary>
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    resourceMan = new global::System.Resources.ResourceManager("clinic.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        /// <summary>The icon of the new-appointment button.</summary>
        internal static global::System.Drawing.Bitmap _21
        {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("21"); }
        }
    }
}
