// Stands in for antlr.collections.impl.BitSet of the ANTLR 2 runtime: a set of token types kept
// as bits in 64-bit words, as the generated parser builds its look-ahead sets.
namespace antlr.collections.impl
{
    public class BitSet
    {
        protected internal long[] dataBits;

        public BitSet(long[] bits_)
        {
            dataBits = bits_;
        }

        // True when bit el is set; el / 64 picks the word, el % 64 the bit in it.
        public virtual bool member(int el)
        {
            if (el < 0)
            {
                return false;
            }
            int n = el >> 6;
            if (n >= dataBits.Length)
            {
                return false;
            }
            return (dataBits[n] & (1L << (el & 63))) != 0;
        }
    }
}
