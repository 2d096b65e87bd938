/*
 * Extension that turns any IConvertible into enum R by parsing its ToString text with Enum.Parse.
 */
using System;

namespace PrireRel.General.MedCom
{
    public static class EnumUtil
    {
        public static R AsEnum<R>(this IConvertible value) where R : struct, IConvertible
        {
            string enumStr = value.ToString();
            R result = (R)Enum.Parse(typeof(R), enumStr);
            return result;
        }
    }
}
