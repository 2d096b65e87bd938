/*
 * Holds one field of a fixed-width record: its text, its start, its length and its zero-padding
 * style. Position is stored zero-based because the setter subtracts one, so setting 5 stores 4 and
 * reading Position then returns 4.
 */
namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.Prisme
{
    public class PrismeField
    {
        private string value;
        private int position;
        private int length;
        private ZeroPadding zeroPaddingType;

        public string Value { get => value; set => this.value = value; }
        public int Position { get => position; set => position = value-1; }
        public int Length { get => length; set => length = value; }
        public ZeroPadding ZeroPaddingType { get => zeroPaddingType; set => zeroPaddingType = value; }

        public PrismeField(string value, int position, int length, ZeroPadding type)
        {
            this.Value = value;
            this.Position = position;
            this.Length = length;
            this.zeroPaddingType = type;
        }

        public PrismeField(string value, int position, int length)
        {
            this.Value = value;
            this.Position = position;
            this.Length = length;
            this.zeroPaddingType = ZeroPadding.None;
        }

        /// <summary>
        /// Leaves Value null, position and length at 0, and ZeroPaddingType at the enum's default
        /// value.
        /// </summary>
        public PrismeField()
        {

        }
    }
}
