using System;
using System.Windows.Forms;
namespace PrireRel.Framework
{
	/// <summary>
	/// Summary description for WordProcessor.
	/// </summary>
	public class WordProcessor
	{
        /// <summary>
        /// Always throws NotSupportedException.
        /// </summary>
        public void Start(string DataFileName)
        {
            throw new NotSupportedException();
        }
        
    }
}
