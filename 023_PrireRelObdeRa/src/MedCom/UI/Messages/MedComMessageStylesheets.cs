namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// Typed access to the XSL stylesheets in MedComMessageStylesheets.resx, by which
    /// MedComUIHelper shows a MedCom message as HTML. A stylesheet included by another is looked
    /// up under its file name without extension.
    /// </summary>
    internal class MedComMessageStylesheets
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new global::System.Resources.ResourceManager("PrireRel.ObdeRa.MedCom.UI.Messages.MedComMessageStylesheets", typeof(MedComMessageStylesheets).Assembly);
                return resourceMan;
            }
        }

        /// <summary>
        /// Shows each part of the message as a heading, with its fields as rows of name and value.
        /// </summary>
        internal static string viewEmessage
        {
            get { return ResourceManager.GetString("viewEmessage"); }
        }
    }
}
