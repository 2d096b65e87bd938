namespace PrireRel.ObdeRa.Properties
{
    /// <summary>
    /// Typed access to the pictures in Properties/Resources.resx.
    /// </summary>
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new global::System.Resources.ResourceManager("PrireRel.ObdeRa.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static global::System.Drawing.Bitmap sundlogo
        {
            get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("sundlogo"); }
        }
    }
}
