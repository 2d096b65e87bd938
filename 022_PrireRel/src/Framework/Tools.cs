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
		/// True when the list holds an object of the given type; with includeSubclasses, an object
		/// of a type derived from it counts too.
		/// </summary>
		public static bool ContainsType(System.Collections.IList list, Type type, bool includeSubclasses)
		{
			foreach (object item in list)
			{
				if (item != null && (item.GetType() == type || (includeSubclasses && type.IsInstanceOfType(item))))
					return true;
			}
			return false;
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
