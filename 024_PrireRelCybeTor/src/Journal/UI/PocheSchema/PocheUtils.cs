/*
 * Static helpers for a tooth chart. They map tooth names to indices 1-16 and back; names run 8+ to
 * +8 for the upper jaw, with minus signs for the lower jaw. They also convert pixels to
 * millimetres and place teeth, measurement points, papil, diastema and bridge markers. Positions
 * come from the tooth rectangles in the layer parent's ToothBounds table, and fixed grid spacing
 * is used where a tooth has no rectangle. CurrentView decides whether upper-jaw or lower-jaw
 * offsets apply. Location strings of the form tooth, dot, measurement are validated and indexed
 * here, and names for the gaps between neighbouring teeth are built.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Globalization;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Data;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema
{
    public class PocheUtils
    {
        /// <summary>
        /// 1 pixel is 0.2mm 
        /// </summary>
        /// <param name="pixels">measured pixels</param>
        /// <returns>the measurement in mm</returns>
        public static int MapPixel2MM(int pixels)
        {
            // Integer division truncates, so 12 pixels gives 2 mm, and MapMM2Pixels turns that
            // back into 10 pixels, not 12.
            return pixels / 5;
        }

        public static int MapMM2Pixels(int mm)
        {
            return mm * 5;
        }

        /// <summary>
        /// Only the x coordinate is returned. Measurement 1 moves it 20 pixels left of the tooth
        /// centre and 3 moves it 20 pixels right; 2 or any other value leaves it at the centre.
        /// </summary>
        public static int GetMeasurePoint(string toothname, int measurement, ILayer layer)
        {
            Point pt = CalcToothCenterByToothName(toothname, layer);
            int x = pt.X;
            switch (measurement)
            {
                case 1: x -= 20; break;
                case 3: x += 20; break;

            }
            return x;
        }

        /// <summary>
        /// Calulate the center of the tooth given by name.
        /// </summary>
        /// <param name="toothname"></param>
        /// <param name="layer"></param>
        /// <returns></returns>
        public static Point CalcToothCenterByToothName(string toothname, ILayer layer)
        {
            // ToothBounds entries are unboxed to Rectangle, so the table must hold Rectangle
            // values. With a rectangle, x is its horizontal midpoint and y lies 10 pixels below
            // its bottom edge.
            if (layer.Parent.ToothBounds.ContainsKey(toothname))
            {
                Rectangle r = (Rectangle) layer.Parent.ToothBounds[toothname];
                return new Point((r.Left + r.Right) / 2, r.Bottom + 10);
            }
            else
            {
                // Grid fallback when the parent has no rectangle for the tooth. For example, "+1"
                // has index 9, giving x = 50*8+50 = 450 at y 160. An unknown name makes
                // CalcToothIndex throw ArgumentException.
                Point center = new Point();
                center.Y = 160;

                int index = CalcToothIndex(toothname);
                center.X = (50 * (index - 1)) + 50;
                return center;
            }
        }

        /// <summary>
        /// Returns the same point as the tooth centre.
        /// </summary>
        public static Point CalcContourXPoints(string toothname, ILayer layer)
        {
            return CalcToothCenterByToothName(toothname, layer);
        }

        /// <summary>
        /// Vertical offsets for the marker points below. In lower-jaw views they are subtracted
        /// from the rectangle top along with 16 more, so a negative offset moves the point down.
        /// </summary>
        private const int LOCATION_PAPIL_Y_OFFSET = -70;
        private const int LOCATION_DIASTEMA_Y_OFFSET = -20;
        private const int LOCATION_BRIDGE_Y_OFFSET = 8;


        /// <summary>
        /// Calculate the optimal position of a papil point.
        /// left and right tooth must exist. Else an exception is thrown.
        /// </summary>
        /// <param name="p"></param>
        /// <param name="layer"></param>
        /// <returns></returns>
        public static Point CalcPapilPoint(PapilObject p, ILayer layer)
        {
            // Both neighbouring teeth need bounds, yet only the left tooth's rectangle positions
            // the point, two pixels past its right edge.
            if (layer.Parent.ToothBounds.ContainsKey(p.LeftTooth) &&
                layer.Parent.ToothBounds.ContainsKey(p.RightTooth))
            {
                Rectangle r = (Rectangle) layer.Parent.ToothBounds[p.LeftTooth];
                Point pt;
                if (layer.Parent.CurrentView == ViewType.UpperJaw_FrontView ||
                    layer.Parent.CurrentView == ViewType.UpperJaw_RearView)
                {
                    // In upper views y is 70 above the left tooth's bottom, so a bottom of 200
                    // gives 130.
                    pt = new Point(r.Right + 2, r.Bottom +LOCATION_PAPIL_Y_OFFSET);
                }
                else
                {
                    // The minus of a negative offset moves the point down: a top of 100 gives 100
                    // + 70 - 16 = 154.
                    pt = new Point(r.Right + 2, r.Top - LOCATION_PAPIL_Y_OFFSET - 16);
                }

                return pt;
            }
            else
                throw new Exception("unused method called :-(");
        }

        public static Point CalcDiastemaPoint(DiastemaObject p, ILayer layer)
        {
            if (layer.Parent.ToothBounds.ContainsKey(p.LeftTooth) &&
                layer.Parent.ToothBounds.ContainsKey(p.RightTooth))
            {
                Rectangle r = (Rectangle)layer.Parent.ToothBounds[p.LeftTooth];
                Point pt;
                if (layer.Parent.CurrentView == ViewType.UpperJaw_FrontView ||
                    layer.Parent.CurrentView == ViewType.UpperJaw_RearView)
                {
                    // Upper views put the diastema point 20 above the left tooth's bottom. In
                    // lower views it goes to top + 20 - 16, so a top of 100 gives 104.
                    pt = new Point(r.Right + 2, r.Bottom + LOCATION_DIASTEMA_Y_OFFSET);
                }
                else
                {
                    pt = new Point(r.Right + 2, r.Top - LOCATION_DIASTEMA_Y_OFFSET - 16);
                }

                return pt;
            }
            else
                throw new Exception("unused method called :-(");
        }


        /// <summary>
        /// Calculates the optimal position to place the bridge object on.
        /// </summary>
        /// <param name="toothName"></param>
        /// <param name="parent"></param>
        /// <returns></returns>
        public static Point CalcBridgePoint(String toothName, ILayerManager parent)
        {
            // There is no ContainsKey check here, unlike the papil and diastema methods, so the
            // tooth must already be present in ToothBounds.
            Rectangle bounds = (Rectangle)parent.ToothBounds[toothName];
            if (parent.CurrentView == ViewType.UpperJaw_FrontView ||
                parent.CurrentView == ViewType.UpperJaw_RearView)
            {
                // The marker is horizontally centred minus 8 pixels and sits 8 below the bottom in
                // upper views, or 8 above the top in lower views.
                return new Point((bounds.Left + bounds.Right) / 2 - 8, bounds.Bottom + 8);
            }
            else
            {
                return new Point((bounds.Left + bounds.Right) / 2 - 8, bounds.Top - 8);
            }
        }

        /// <summary>
        /// Mapping of toothname to tooth location
        /// </summary>
        /// <param name="toothname"></param>
        /// <param name="layer"></param>
        /// <returns>the location of the tooth</returns>
        public static Point CalcToothLocationByToothName(string toothname, ILayer layer)
        {
            // A fixed layout that ignores the layer: y is 10 and x = 55*(index-1)+100. So "8+"
            // lands at 100 and "+8" at 925.
            Point pt = new Point();
            pt.Y = 10;// upper jaw
            int index = CalcToothIndex(toothname);
            pt.X = (55 * (index - 1)) + 100;
            return pt;
        }

        public static Point CalcToothLocationByToothName(string toothname)
        {
            // Passing null is harmless because the two-argument overload never reads the layer.
            return CalcToothLocationByToothName(toothname, null);
        }
        /// <summary>
        /// Maps toothnames to index numbers. 
        /// </summary>
        /// <param name="toothname">one of 8+,7+, ... +7,+8(upper jaw) and 8-,..., -7, -8(lower jaw) </param>
        /// <returns>1-16</returns>
        public static int CalcToothIndex(string toothname)
        {
            string tn = toothname.Trim();
            // Replacing '-' with '+' gives a lower-jaw name the same index as its upper
            // counterpart: "-3" becomes "+3" and yields 11, and "3-" becomes "3+" and yields 6.
            tn = tn.Replace("-", "+");
            switch (tn)
            {
                case "8+": return 1;
                case "7+": return 2;
                case "6+": return 3;
                case "5+": return 4;
                case "4+": return 5;
                case "3+": return 6;
                case "2+": return 7;
                case "1+": return 8;
                case "+1": return 9;
                case "+2": return 10;
                case "+3": return 11;
                case "+4": return 12;
                case "+5": return 13;
                case "+6": return 14;
                case "+7": return 15;
                case "+8": return 16;
                default:
                    throw new ArgumentException("invalid toothname" + tn);

            }
        }

        /// <summary>
        /// This is the inverse of CalcToothIndex. In lower-jaw views the plus signs are turned into
        /// minus signs, so index 11 gives "-3". Indices outside 1-16 throw ArgumentException.
        /// </summary>
        public static string CalcToothNameFromIndex(int toothIndex, PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums.ViewType view)
        {
            string tn = "";

            switch (toothIndex)
            {
                case 1: tn = "8+"; break;
                case 2: tn = "7+"; break;
                case 3: tn = "6+"; break;
                case 4: tn = "5+"; break;
                case 5: tn = "4+"; break;
                case 6: tn = "3+"; break;
                case 7: tn = "2+"; break;
                case 8: tn = "1+"; break;
                case 9: tn = "+1"; break;
                case 10: tn = "+2"; break;
                case 11: tn = "+3"; break;
                case 12: tn = "+4"; break;
                case 13: tn = "+5"; break;
                case 14: tn = "+6"; break;
                case 15: tn = "+7"; break;
                case 16: tn = "+8"; break;
                default:
                    throw new ArgumentException("invalid toothname" + tn);

            }

            if (view == ViewType.UpperJaw_FrontView || view == ViewType.UpperJaw_RearView)
                return tn;
            return tn.Replace("+", "-");
        }

        /// <summary>
        /// Maps a tooth name or a location (tooth name, dot and measurement number) to an index, four per tooth.
        /// </summary>
        public static int CalcLocationIndex(string location)
        {
            // A two-character tooth name gives a zero-based index from 0 to 15.
            if (location.Length == 2)
            {
                return CalcToothIndex(location) - 1;
            }
            if (location.Length == 4)
            {
                // With the dot at position 2 the result is 4*(tooth-1)+measurement-1. For example,
                // "+2.3" has tooth index 10 and gives 36+2 = 38. A non-digit measurement makes
                // int.Parse throw FormatException.
                if (location.IndexOf(".") == 2)
                {
                    int toothIndex = CalcToothIndex(location.Substring(0, 2));
                    int measurement = int.Parse(location.Substring(3, 1));
                    return 4 * (toothIndex - 1) + measurement - 1;
                }
                // A four-character string without a dot at position 2 maps to slot 3 of its tooth,
                // the last of its four. Other lengths fall through to ArgumentException.
                int index = CalcToothIndex(location.Substring(0, 2));
                return 4 * (index - 1) + 3;
            }
            throw new ArgumentException("Unknown location");
        }

        public const string SKS_POCHE_DATA_RESULT = "TMZAA001";
        public const string SKS_POCHE_DATA_RESULT_DATE = "TMZAA002";
        public const string SKS_POCHE_RESULT = "AUX3701C";

        public const string ACT_DELETE_TOOTH = "deleteTooth";
        public const string ACT_UNDELETE_TOOTH = "undeleteTooth";
        public const string ACT_IMPLANT_TOOTH = "implantTooth";
        public const string ACT_UNIMPLANT_TOOTH = "unimplantTooth";

        public const string CMD_DELETE_TOOTH = "cmddeleteTooth";
        public const string CMD_IMPLANT_TOOTH = "cmdimplantTooth";

        /// <summary>
        /// Each call builds a new array, so a caller changing it affects no other caller.
        /// </summary>
        public static string[] GetToothNamesForUpperJaw()
        {
            return new string[]
                       {
                           "8+", "7+", "6+", "5+", "4+", "3+", "2+", "1+",
                           "+1", "+2", "+3", "+4", "+5", "+6", "+7", "+8"
                       };
        }

        public static string[] GetToothNamesForLowerJaw()
        {
            return new string[]
                       {
                           "8-", "7-", "6-", "5-", "4-", "3-", "2-", "1-",
                           "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8"
                       };
        }

        public static string[] GetToothNames(PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums.ViewType view)
        {
            if (view == ViewType.UpperJaw_FrontView || view == ViewType.UpperJaw_RearView)
                return GetToothNamesForUpperJaw();
            else
                return GetToothNamesForLowerJaw();
        }

        /// <summary>
        /// Returns 32 names, upper jaw first, then lower jaw.
        /// </summary>
        public static string[] GetToothNames()
        {
            ArrayList names = new ArrayList(GetToothNamesForUpperJaw());

            names.AddRange(GetToothNamesForLowerJaw());

            return (string[])names.ToArray(typeof(string));
        }

        public static bool IsValidPocheLocation(string loc)
        {
            try
            {
                // Accepts exactly a tooth name from either jaw, a dot, and a measurement of 1, 2
                // or 3. A null argument throws on Length, and that exception is caught, written to
                // the console and answered with false.
                if (loc.Length == 4 && loc.IndexOf(".") == 2)
                {
                    string toothName = loc.Substring(0, 2);
                    string attachStr = loc.Substring(3);

                    if (System.Array.IndexOf(PocheUtils.GetToothNames(), toothName) > -1)
                    {
                        if (attachStr == "1" || attachStr == "2" || attachStr == "3")
                            return true;
                    }
                }
            }
            catch (Exception x)
            {
                Console.Write(x);
            }
            return false;
        }


        public static string[] GetBetweenTeethNames(ViewType view)
        {
            // Sixteen teeth give 15 neighbouring pairs, each named by joining the two tooth names,
            // for example "8+7+".
            string[] bname = new string[15];

            string[] tName = PocheUtils.GetToothNames(view);

            for (int i = 0; i < tName.Length - 1; i++)
            {
                string tn1 = tName[i];
                string tn2 = tName[i + 1];

                bname[i] = tn1 + tn2;
            }
            return bname;
        }

        /// <summary>
        /// Returns 30 names, the upper-jaw pairs followed by the lower-jaw pairs.
        /// </summary>
        public static string[] GetBetweenTeethNames()
        {
            ArrayList names = new ArrayList(GetBetweenTeethNames(ViewType.UpperJaw_FrontView));

            names.AddRange(GetBetweenTeethNames(ViewType.LowerJaw_FrontView));

            return (string[])names.ToArray(typeof(string));
        }

        private static IFormatProvider _numberFormat;

        public static IFormatProvider NumberFormat
        {
            get 
            {
                // Created on first read as en-US. Setting null makes the next read create en-US
                // again.
                if (_numberFormat == null)
                {
                    _numberFormat = new System.Globalization.CultureInfo("en-US");
                }
                return _numberFormat;
            }
            set 
            { 
                _numberFormat = value; 
            }
        }

        public static bool ContainsPoint(Rectangle r, int x, int y)
        {
            // Both edges count as inside, whereas Rectangle.Contains excludes the right and bottom
            // edges.
            return (x >= r.Left && x <= r.Right && y >= r.Top && y <= r.Bottom);
        }

        public static int GetZeroPoint(ViewType view)
        {
            // Both upper views return 96 and both lower views return 83. Any other view value
            // returns 0.
            switch (view)
            {
                case ViewType.UpperJaw_FrontView:
                    return 96;
                case ViewType.UpperJaw_RearView:
                    return 96;
                case ViewType.LowerJaw_FrontView:
                    return 83;
                case ViewType.LowerJaw_RearView:
                    return 83;
            }
            return 0;
        }
    }
}
