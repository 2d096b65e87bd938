// Stands in for antlr.InputBuffer of the ANTLR 2 runtime: the look-ahead queue of characters
// under a lexer. LA(i) looks i characters ahead (1 is the next one), reading from the source
// only as far as asked; past the end it gives CharScanner.EOF_CHAR.
using System.Text;

namespace antlr
{
    public abstract class InputBuffer
    {
        protected StringBuilder queue = new StringBuilder();

        // Reads characters from the source until at least amount are queued or the source ends.
        public abstract void fill(int amount);

        public virtual char LA(int i)
        {
            fill(i);
            if (i < 1 || i > queue.Length)
            {
                return CharScanner.EOF_CHAR;
            }
            return queue[i - 1];
        }

        public virtual void consume()
        {
            fill(1);
            if (queue.Length > 0)
            {
                queue.Remove(0, 1);
            }
        }
    }
}
