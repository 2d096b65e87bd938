/*
 * Looks up dynamic schema definitions by SKS code and version, writes and reads the version stamp
 * kept on result items, and offers reflection, text-measuring and Base64 helpers. A result item
 * keeps its schema version as text in the field TMTAA24 in the fixed VERSION_FORMAT;
 * SetSchemaVersion writes it and GetSchemaVersion reads it back. GetSchemaDefinition and
 * IsLatestSchemaDefinition both ask the schema definition data manager for the dynamic definitions
 * with a given SKS code. They then pick the exact version, the newest one, or the newest one not
 * later than a documented date. Versions match only to the second, because both the string form
 * and the one-second window drop finer parts.
 */
using log4net;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.DynamicSchema
{
    public class DynamicSchemaHelper
    {
        /// <summary>
        /// Second-precision format used both to store versions and to compare them, so milliseconds
        /// are lost whenever a version passes through it.
        /// </summary>
        const string VERSION_FORMAT = "yyyy-MM-dd HH:mm:ss";
        /// <summary>
        /// Lets GetProperty and SetProperty find static or instance, public or non-public
        /// properties regardless of case; for example, "name" resolves a property called Name.
        /// </summary>
        internal const BindingFlags MemberAccess = BindingFlags.IgnoreCase | BindingFlags.Instance | BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic;

        public static bool CompareSchemaVersion(DateTime version, SchemaDefinitionObject schema)
        {
            // Compares the formatted strings, not the DateTime values, so versions that differ
            // only below one second count as equal; 10:00:00.400 and 10:00:00.900 both format to
            // "... 10:00:00".
            return schema.Version.ToString(VERSION_FORMAT).CompareTo(version.ToString(VERSION_FORMAT)) == 0;
        }


        /// <summary>
        /// Returns null for a null item, or when neither read below succeeds.
        /// </summary>
        public static DateTime? GetSchemaVersion(ResultItem ri)
        {
            DateTime? schemaVersion = null;
            if (ri != null)
            {
                try
                {
                    // First parses the stored text with the exact format in the invariant culture
                    // and returns at once on success. Any failure, such as text in another form or
                    // no value, is swallowed.
                    return DateTime.ParseExact(ri.getStringValue("TMTAA24"), VERSION_FORMAT, DateTimeFormatInfo.InvariantInfo);
                }
                catch (Exception) { /*Ignore*/ }
                try
                {
                    // Fallback that lets the item convert the same field to a date itself; its
                    // failure is swallowed too, which leaves null.
                    schemaVersion = ri.getDateValue("TMTAA24");
                }
                catch (Exception) {/*Ignore*/ }
            }
            return schemaVersion;
        }

        /// <summary>
        /// Check that the version of the schema matches the most recent schema edition.
        /// </summary>
        public static bool IsLatestSchemaDefinition(string schemaSKS, DateTime? version)
        {
            //if we cannot verify the version, assume its the latest
            if (version == null)
            {
                return true;
            }

            SchemaDefinitionObject schema = null;
            // Asks for every dynamic definition with this SKS code; only the newest of them is
            // compared with the given version.
            DataFilterList df = new DataFilterList();
            df.Add(new SingleFieldFilter("isDynamic", true));
            df.Add(new SingleFieldFilter("sKSKode", schemaSKS));
            DataList dl = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(df);
            if (dl.Count > 0)
            {
                // Takes the maximum Version; the first item seeds the search so no comparison
                // reads null, and on a tie the earlier item is kept.
                foreach (SchemaDefinitionObject o in dl.ToArrayList())
                {
                    if (schema == null)
                    {
                        schema = o;
                    }
                    if (schema.Version < o.Version)
                    {
                        schema = o;
                    }
                }
                // Accepts a difference of under one second either way: a stored 10:00:00 against
                // 10:00:00.7 gives 0.7 and counts as latest, while 10:00:01 against 10:00:00 gives
                // exactly 1 and does not.
                if (Math.Abs(schema.Version.Subtract(version.Value).TotalSeconds) < 1)
                {
                    return true;
                }
            }
            else
            {
                // With no definition at all, this is logged and the method falls through to false.
                log.ErrorFormat("Unable to find schemadefinitonobject for SKS {0}", schemaSKS);
            }
            return false;
        }


        public static void SetSchemaVersion(ResultItem ri, DateTime version)
        {
            // Writes the invariant-culture text in the fixed format, which is the form
            // GetSchemaVersion tries to parse first.
            ri.addString("TMTAA24", version.ToString(VERSION_FORMAT, DateTimeFormatInfo.InvariantInfo));
        }

        /// <summary>
        /// Chooses the definition used to show a result item. With a version, it takes the first
        /// definition whose formatted version equals it. If there is none and a documented date is
        /// given, it takes the newest definition not later than that date. Without a version, it
        /// takes the newest definition. If nothing is found, the user sees a message box and the
        /// method returns null, so callers must handle null.
        /// </summary>
        public static SchemaDefinitionObject GetSchemaDefinition(string schemaSKS, DateTime? version, DateTime? resultItemDocumentedDate)
        {
            SchemaDefinitionObject schema = null;
            DataFilterList df = new DataFilterList();
            df.Add(new SingleFieldFilter("isDynamic", true));
            df.Add(new SingleFieldFilter("sKSKode", schemaSKS));
            DataList dl = DataManagerFactory.SchemaDefinitionDataManager.GetDataList(df);
            if (dl.Count > 0)
            {
                ArrayList dal = dl.ToArrayList();
                if (version != null)
                {
                    foreach (SchemaDefinitionObject o in dal)
                    {
                        Console.WriteLine("{0} {1}", version.Value, o.Version);
                        // The first match in list order wins, and the loop stops there.
                        if (CompareSchemaVersion(version.Value, o))
                        {
                            schema = o;
                            break;
                        }
                    }
                    if (schema == null)
                    {
                        log.ErrorFormat("Unable to find SchemaDefinitionObject with SKS Code {0} and Version {1}", schemaSKS, version);
                        if (schema == null && resultItemDocumentedDate != null)
                        {
                            // Sorting ascending lets the loop keep the last version that is not
                            // later than the documented date. With versions 1 Jan, 1 Mar and 1 Jun
                            // and a date of 15 Apr, the result is 1 Mar; if every version is
                            // later, schema stays null.
                            dal.Sort(new SchemaDefinitionObjectVersionComparer());
                            for (int i = 0; i < dal.Count; i++)
                            {
                                SchemaDefinitionObject v = (SchemaDefinitionObject)dal[i];
                                if (v.Version > resultItemDocumentedDate.Value)
                                {
                                    break;
                                }
                                schema = v;
                            }
                        }
                    }
                }
                else
                {
                    // Same newest-version scan as in IsLatestSchemaDefinition.
                    foreach (SchemaDefinitionObject o in dal)
                    {
                        if (schema == null)
                        {
                            schema = o;
                        }
                        if (schema.Version < o.Version)
                        {
                            schema = o;
                        }
                    }
                }
            }
            else
            {
                log.ErrorFormat("Unable to find a SchemaDefinitionObject with SKS Code {0}", schemaSKS);
            }
            if (schema == null)
            {
                // Shown for every null outcome, including a missing version match when there is no
                // documented date to fall back on.
                MessageBox.Show("Schema definition not found");
            }
            return schema;
        }

        /// <summary>
        /// Handles the creation of a dynamic class by classname
        /// </summary>
        /// <param name="sname"></param>
        /// <returns></returns>
        public static object CreateClassByType(string sname, string spartial)
        {
            // Loads the assembly named by spartial and creates type sname through its
            // parameterless constructor. Assembly.GetType returns null for an unknown name, and
            // CreateInstance then throws.
            Assembly asm = System.Reflection.Assembly.Load(spartial);

            Type t = asm.GetType(sname);

            object obj = Activator.CreateInstance(t);

            return obj;
        }
        /// <summary>
        /// Handles the creation of a dynamic class by classname
        /// </summary>
        /// <param name="sname"></param>
        /// <returns></returns>
        public static object CreateClassByType(string sname)
        {
            // Like the other overload, but it searches only the assembly running this code, so
            // sname must be the namespace-qualified name of a type in it.
            Assembly asm = System.Reflection.Assembly.GetExecutingAssembly();

            Type t = asm.GetType(sname);

            object obj = Activator.CreateInstance(t);
            return obj;
        }
        /// <summary>
        /// Method to get a property value from an desireable class.
        /// </summary>
        /// <param name="_Object"></param>
        /// <param name="_Property"></param>
        /// <returns></returns>
        public static object GetProperty(object _Object, string _Property)
        {
            // Looks the property up on the runtime type with MemberAccess. An unknown name makes
            // GetProperty return null, and the chained call then throws.
            return _Object.GetType().GetProperty(_Property, MemberAccess | BindingFlags.GetProperty).GetValue(_Object, null);
        }




        /// <summary>
        /// Method to set a property value from an desireable class.
        /// </summary>
        /// <param name="_Object"></param>
        /// <param name="_Property"></param>
        /// <returns></returns>
        public static void SetProperty(object _Object, string _Property, object ovalue)
        {
            // Same lookup as GetProperty, then writes ovalue. The value must be assignable to the
            // property type; DynamicCast can produce such values from text.
            _Object.GetType().GetProperty(_Property, MemberAccess | BindingFlags.GetProperty).SetValue(_Object, ovalue, null);
        }
        /// <summary>
        /// Method to remedy the case where certain objects castings must be different than the run time type. EG: Int casting 
        /// </summary>
        /// <param name="ovalue"></param>
        /// <param name="t"></param>
        /// <returns></returns>
        public static object DynamicCast(string ovalue, Type t)
        {
            // Chooses by the type's full name. Only Int32, Boolean, String and DockStyle are
            // handled, and every other type gives null; Int32.Parse and Boolean.Parse throw on
            // text they can't read.
            switch (t.ToString())
            {
                case "System.Int32":
                    return Int32.Parse(ovalue);
                case "System.Boolean":
                    return Boolean.Parse(ovalue);
                case "System.String":
                    return ovalue;
                case "System.Windows.Forms.DockStyle":
                    {
                        DockStyle ds = DockStyle.None;

                        // Expects the "DockStyle." prefix, as in "DockStyle.Fill"; any other text,
                        // including a bare "Fill", leaves None.
                        switch (ovalue)
                        {
                            case "DockStyle.Top": ds = DockStyle.Top; break;
                            case "DockStyle.Right": ds = DockStyle.Right; break;
                            case "DockStyle.Left": ds = DockStyle.Left; break;
                            case "DockStyle.Bottom": ds = DockStyle.Bottom; break;
                            case "DockStyle.Fill": ds = DockStyle.Fill; break;
                            case "DockStyle.None": ds = DockStyle.None; break;

                        }
                        return ds;
                    }
                default: return null;
            }
        }


        /// <summary>
        /// Method for measuing a string with a particular font. Seems to fail sometimes but give better measures than the widely accepted other methods.
        /// </summary>
        /// <param name="graphics"></param>
        /// <param name="text"></param>
        /// <param name="font"></param>
        /// <returns></returns>
        public static int MeasureDisplayStringWidthEx(System.Drawing.Graphics graphics, string text, System.Drawing.Font font)
        {
            // Draws the text plus a trailing bar into a white bitmap one pixel high and twice the
            // measured width. It then scans from the right for the first pixel that isn't white,
            // and that column index is returned. For a measured width of 50.4, the bitmap is 100
            // pixels wide; a rightmost dark pixel at column 57 returns 57, and a bitmap with no
            // dark pixel returns 0.
            System.Drawing.SizeF OriginalSize = graphics.MeasureString(text, font);

            int w1 = (int)(OriginalSize.Width * 2.0);
            System.Drawing.Bitmap oBitmap = new System.Drawing.Bitmap(w1, 1, graphics);
            System.Drawing.Graphics MemGraphics = System.Drawing.Graphics.FromImage(oBitmap);
            int nOriginalWidth = (int)OriginalSize.Width;
            int w2 = w1;

            if (MemGraphics != null)
            {
                MemGraphics.Clear(System.Drawing.Color.White);
                // Drawing at minus half the font height (integer division) puts the single pixel
                // row through the middle of the glyphs, so the bar crosses it.
                MemGraphics.DrawString(text + "|", font, System.Drawing.Brushes.Black, 0, -(font.Height / 2));

                for (int ii = w1 - 1; ii >= 0; ii--)
                {
                    // w2 is decremented before each test, so when the loop breaks it equals ii.
                    w2--;
                    if (oBitmap.GetPixel(ii, 0).R != 255)
                        break;
                }
            }

            return w2;
        }
        /// <summary>
        /// Helper method to measure a string with a specific font in a specific graphics context.
        /// </summary>
        /// <param name="graphics">The graphics context.</param>
        /// <param name="text">The text string to measure.</param>
        /// <param name="font">The font to use.</param>
        /// <returns>The width of the text.</returns>
        public static int MeasureDisplayStringWidth(System.Drawing.Graphics graphics, string text, System.Drawing.Font font)
        {
            // Adds one to the right edge of the measured range, then truncates: a Right of 42.6
            // gives 43. Empty text returns 0 without measuring.
            if (text != string.Empty)
            {
                return (int)(MeasureString(text, graphics, font).Right + 1);
            }
            else
            {
                return 0;
            }
        }
        public static System.Drawing.RectangleF MeasureString(string text, System.Drawing.Graphics graphics, System.Drawing.Font font)
        {
            System.Drawing.RectangleF result;

            if (text == string.Empty)
                result = System.Drawing.RectangleF.Empty;
            else
            {
                System.Drawing.StringFormat format = new System.Drawing.StringFormat();
                // Measures inside a 1000 by 1000 layout box placed at the origin, so Right is the
                // width counted from zero.
                System.Drawing.RectangleF rect = new System.Drawing.RectangleF(0, 0, 1000, 1000);
                System.Drawing.CharacterRange[] ranges = { new System.Drawing.CharacterRange(0, text.Length) };

                System.Drawing.Region[] regions = new System.Drawing.Region[1];

                format.SetMeasurableCharacterRanges(ranges);
                // One range covering the whole text gives exactly one region, whose bounds are the
                // box around the drawn characters.
                rect = graphics.MeasureCharacterRanges(text, font, rect, format)[0].GetBounds(graphics);
                result = rect;
            }
            return result;
        }
        /// <summary>
        /// Base64Encode a string
        /// </summary>
        /// <param name="data">the string you want to encode</param>
        /// <returns>base64encoded string</returns>
        public static string base64Encode(string data)
        {
            string ret;
            if (data != null)
            {
                try
                {
                    byte[] encData_byte = new byte[data.Length];
                    // Base64 of the text's UTF-8 bytes; "hi" becomes "aGk=". Null returns an empty
                    // string, and any failure is rethrown with the original message appended.
                    ret = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(data));
                }
                catch (Exception e)
                {
                    throw new Exception("Error in base64Encode" + e.Message);
                }
            }
            else
            {
                return string.Empty;
            }
            return ret;
        }

        /// <summary>
        /// Base64Decode a string
        /// </summary>
        /// <param name="data">the string you want to decode</param>
        /// <returns>base64decoded string</returns>
        public static string base64Decode(string data)
        {
            string ret;
            if (data != null)
            {
                try
                {
                    System.Text.UTF8Encoding encoder = new System.Text.UTF8Encoding();
                    System.Text.Decoder utf8Decode = encoder.GetDecoder();

                    // Reverses base64Encode: the Base64 text becomes bytes, which become UTF-8
                    // characters through a decoder that is sized with GetCharCount first. Invalid
                    // Base64 is rethrown as a general exception carrying the original message.
                    byte[] todecode_byte = Convert.FromBase64String(data);
                    int charCount = utf8Decode.GetCharCount(todecode_byte, 0, todecode_byte.Length);
                    char[] decoded_char = new char[charCount];
                    utf8Decode.GetChars(todecode_byte, 0, todecode_byte.Length, decoded_char, 0);
                    ret = new String(decoded_char);
                }
                catch (Exception e)
                {
                    throw new Exception("Error in base64Decode" + e.Message);
                }
            }
            else
            {
                return string.Empty;
            }
            return ret;
        }
        /// <summary>
        /// Logger used by the schema lookups above.
        /// </summary>
        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
    }
    /// <summary>
    /// Sorts definitions ascending by Version for the fallback in GetSchemaDefinition; it casts
    /// both arguments, so the list may hold only SchemaDefinitionObject items.
    /// </summary>
    class SchemaDefinitionObjectVersionComparer : IComparer
    {
        public int Compare(object x, object y)
        {
            var a = (SchemaDefinitionObject)x;
            var b = (SchemaDefinitionObject)y;
            return a.Version.CompareTo(b.Version);
        }
    }
}
