namespace PrireRel.Framework
{
	using System;
	using System.Collections.Generic;
	using System.Reflection;
	using System.Windows.Forms;

	/// <summary>
	/// Control and assembly helpers.
	/// </summary>
	public class Tools
	{
		/// <summary>
		/// Adds every control under the given control, at any depth, to the list.
		/// </summary>
		public static void FindControlRecursive(Control control, List<Control> controls)
		{
			foreach (Control child in control.Controls)
			{
				controls.Add(child);
				FindControlRecursive(child, controls);
			}
		}

		/// <summary>
		/// Loads the named assembly and returns its full name. Throws FileNotFoundException when
		/// it is not installed.
		/// </summary>
		public static string QueryAssemblyInfo(string assemblyName)
		{
			return Assembly.Load(assemblyName).FullName;
		}
	}
}
