namespace PrireRel.CybeTor.Statistics
{
    /// <summary>
    /// A report parameter name with the value entered for it.
    /// </summary>
    public class ReportParameter
    {
        public string Name { get; set; }

        /// <summary>
        /// Holds text already formatted by the form: strings and dates in single quotes, bits as
        /// True or False.
        /// </summary>
        public string Value { get; set; }

        public ReportParameter()
        {
        }
    }
}
