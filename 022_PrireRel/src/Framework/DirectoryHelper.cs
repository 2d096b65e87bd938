namespace PrireRel.Framework
{
	using System.Collections;
	using System.IO;

	/// <summary>
	/// Folder search helpers.
	/// </summary>
	public class DirectoryHelper
	{
		/// <summary>
		/// The paths of the files matching the pattern in the folder and its sub-folders, or null
		/// when there are none.
		/// </summary>
		public static ArrayList DirSearch(string path, string pattern)
		{
			ArrayList files = new ArrayList(Directory.GetFiles(path, pattern, SearchOption.AllDirectories));
			return files.Count > 0 ? files : null;
		}
	}
}
