namespace PrireRel.CybeTor.Framework
{

    // All UIP classes that wish to have a blank context as their UIP wrapper
    // context can have these as their base class.
    public class BlankContextUIPBase : BaseUIP, IBlankContextUIP
    {
        public BlankContextUIPBase()
        {
            // Derived UIPs get the blank wrapper context unless their own constructors change it
            // afterwards.
            this.setWrappingContext(enumUIPContext.Blank);
        }

        // The minimum size of the UIP.
        public override System.Drawing.Size MinimumSize { get { return new System.Drawing.Size(540, 300); } }
    }
}
