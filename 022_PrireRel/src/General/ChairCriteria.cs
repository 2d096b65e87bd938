namespace PrireRel.General
{
    /// <summary>
    /// This class is just a empty subclass of the chair object its purpose
    /// is to facillitate generic typing 
    /// </summary>
    public class ChairCriteria : ChairObject
    {
        /// <summary>
        /// Gives the manager a distinct criteria type.
        /// </summary>
        public ChairCriteria()
        {

        }
    }
}
