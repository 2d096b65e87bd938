/*
 * Pairs one grid cell's value with its anatomy id and its row, all fixed at construction, and
 * looks up the cell's SKS code among that row's allowed values.
 */
namespace PrireRel.CybeTor.Journal.BM.Trauma
{
    public class LORVAFENTraumaGridCellInfo
    {
        private string cellValue;
        public string CellValue
        {
            get { return cellValue; }
        }

        private int anatomyId;
        public int AnatomyId
        {
            get { return anatomyId; }
        }

        private LORVAFENTraumaGridRowRange rowRange;
        public LORVAFENTraumaGridRowRange RowRange
        {
            get { return rowRange; }
        }

        public LORVAFENTraumaGridCellInfo(string cellValue, int anatomyId, LORVAFENTraumaGridRowRange rowRange)
        {
            this.cellValue = cellValue;
            this.anatomyId = anatomyId;
            this.rowRange = rowRange;
        }

        /// <summary>
        /// Get the SKS code assoviated with this cell value among the valid values for this row
        /// </summary>
        public string DiagnoseSKSCode
        {
            get
            {
                // This is a linear search for the first entry whose ValidValue equals the cell
                // value exactly; for example, "3" in the Kronefraktur row gives "DT148B". A
                // matched entry with no code and a value with no match both return null.
                foreach (LORVAFENTraumaGridRowInstance statusEntry in RowRange.EventSpace)
                {
                    if (statusEntry.ValidValue == cellValue)
                    {
                        return statusEntry.SksCode;
                    }
                }
                return null;
            }

        }

    }
}
