/*
 * Returns the text of an enum value's DescriptionAttribute, or the value's name when it has no
 * such attribute.
 */
using System;
using System.Reflection;
using System.ComponentModel;

namespace PrireRel.Framework
{
	public static class EnumHelper
	{
		public static string GetEnumDescriptionText(Enum value)
		{
			var  enumType = value.GetType();
			var field     = enumType.GetField(value.ToString());
			// Combined flags and undefined numeric values have no field of their own.
			if (field == null) return value.ToString();

			var attributes = (DescriptionAttribute[])field.GetCustomAttributes(typeof(DescriptionAttribute), false);

			return attributes == null || attributes.Length == 0 ? value.ToString() : attributes[0].Description;
		}
	}
}
