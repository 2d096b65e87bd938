namespace PrireRel.Journal
{
    /// <summary>
    /// A form field holding a klass id (a coded choice from the klass tables), stored in a
    /// journal form through KlassSimple.
    /// </summary>
    public class KlassString
    {
        private string _value;

        public KlassString(string value)
        {
            _value = value;
        }

        public string Value
        {
            get { return _value; }
        }

        public override string ToString()
        {
            return _value;
        }
    }
}
