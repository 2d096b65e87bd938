namespace PrireRel.CybeTor.Framework
{

    // All UIP classes that wish to have a dentist context as their UIP wrapper
    // context can have these as their base class.
    public class DentistContextUIPBase : BlankContextUIPBase, IDentistContextUIP
    {
        /// <summary>
        /// The context stays Blank, as set by the base constructor; only the interface differs.
        /// </summary>
        public DentistContextUIPBase()
        {
        }

        // The minimum size of the UIP.
        public override System.Drawing.Size MinimumSize { get { return new System.Drawing.Size(540, 300); } }
    }
}
