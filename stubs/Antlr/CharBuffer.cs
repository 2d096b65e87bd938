// Stands in for antlr.CharBuffer of the ANTLR 2 runtime: the character input of a lexer read
// from a TextReader.
using System.IO;

namespace antlr
{
    public class CharBuffer : InputBuffer
    {
        public TextReader input;
        private bool atEnd;

        public CharBuffer(TextReader input_)
        {
            input = input_;
        }

        public override void fill(int amount)
        {
            while (!atEnd && queue.Length < amount)
            {
                int c = input.Read();
                if (c < 0)
                {
                    atEnd = true;
                }
                else
                {
                    queue.Append((char)c);
                }
            }
        }
    }
}
