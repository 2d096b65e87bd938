namespace PrireRel.Framework
{
	using System;
	using System.Collections.Generic;
	using System.IO;

	/// <summary>
	/// File and temporary-file helpers.
	/// </summary>
	public class FileHelper
	{
		/// <summary>
		/// The files in the folder matching any of the patterns (e.g. "*.dll"), each once.
		/// </summary>
		public static string[] ResolveFiles(string path, string[] patterns)
		{
			List<string> files = new List<string>();
			foreach (string pattern in patterns)
			{
				foreach (string file in Directory.GetFiles(path, pattern))
				{
					if (!files.Contains(file))
					{
						files.Add(file);
					}
				}
			}
			return files.ToArray();
		}

		/// <summary>
		/// The path of a new, empty file in the temp folder with the given extension.
		/// </summary>
		public static string CreateUniqueTempFile(string extension)
		{
			string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + "." + extension);
			File.Create(file).Close();
			return file;
		}

		/// <summary>
		/// A new folder in the temp folder, its name starting with the prefix.
		/// </summary>
		public static string CreateUniqueTempFolder(string prefix)
		{
			string folder = Path.Combine(Path.GetTempPath(), prefix + Guid.NewGuid().ToString("N"));
			Directory.CreateDirectory(folder);
			return folder;
		}

		/// <summary>
		/// Writes the data under its file name in a new temp folder and returns the path.
		/// </summary>
		public static string SaveToTempFile(byte[] data, string filename)
		{
			string file = Path.Combine(CreateUniqueTempFolder("PrireRel"), Path.GetFileName(filename));
			File.WriteAllBytes(file, data);
			return file;
		}

		/// <summary>
		/// The path of the first file with the given name in the folder or its sub-folders, or
		/// null when there is none.
		/// </summary>
		public static string FindFileInSubDirs(string path, string filename)
		{
			string[] found = Directory.GetFiles(path, filename, SearchOption.AllDirectories);
			return found.Length > 0 ? found[0] : null;
		}
	}
}
