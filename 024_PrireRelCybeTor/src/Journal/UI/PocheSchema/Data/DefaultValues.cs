/*
 * Supplies built-in schema data for each of the four jaw views: tooth outline vertices parsed from
 * embedded resource text, three cement-line points per tooth, hole positions and 63-entry integer
 * arrays. Cement-line tables are built on the first request for a view and then kept in static
 * fields. A second set of static fields keeps the same tables after every point has been passed
 * through an ILayerManager, and GetMappedCementLinePoint reads from that mapped set. The
 * cement-line and integer-array lookups throw for a view outside the four handled ones, while the
 * hole lookup returns an empty table.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Reflection;
using System.IO;
using PrireRel.CybeTor.Journal.UI.PocheSchema.Graphics.Support;
using PrireRel.CybeTor.Journal.UI.PocheSchema.InterfacesAndEnums;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Summary description for DefaultValues.
	/// </summary>
	public class DefaultValues
	{

		/// <summary>
		/// Holds sixty-three values, the same length as the zero array returned for
		/// UpperJaw_RearView. GetDefaultMucoValues hands out this instance itself rather than a
		/// copy, so a caller that writes into the result changes the default seen by every later
		/// caller.
		/// </summary>
		public static int[] DEFAULT_MUCO_UPPER_FRONT = new int[] {
			3, 3, 3, 3,
			4, 4, 4, 4,
			4, 4, 4, 4,
			4, 4, 4, 4,
			3, 3, 3, 4,
			4, 4, 4, 5,
			5, 5, 5, 5,
			5, 5, 5, 5,
			5, 5, 5, 5,
			5, 5, 5, 5,
			4, 4, 4, 4,
			3, 3, 3, 4,
			4, 4, 4, 4,
			4, 4, 4, 4,
			4, 4, 4, 3,
			3, 3, 3};


		/// <summary>
		/// Holds sixty-three values, returned as the same shared instance for LowerJaw_FrontView.
		/// </summary>
		public static int[] DEFAULT_MUCO_LOWER_FRONT = new int[] {
			2, 2, 2, 3,
			3, 3, 3, 3,
			4, 4, 4, 4,
			4, 4, 3, 3,
			3, 3, 3, 3,
			3, 3, 3, 4,
			4, 4, 4, 4,
			4, 3, 3, 3,
			3, 3, 4, 4,
			4, 4, 4, 4,
			3, 3, 3, 3,
			3, 3, 3, 3,
			3, 4, 4, 4,
			4, 4, 4, 3,
			3, 3, 3, 3,
			2, 2, 2};


		/// <summary>
		/// Holds sixty-three values, returned as the same shared instance for LowerJaw_RearView.
		/// </summary>
		public static int[] DEFAULT_MUCO_LOWER_REAR = new int[] {
			3, 3, 3, 5,
			5, 5, 5, 6,
			6, 6, 6, 5,
			5, 5, 5, 4,
			4, 4, 4, 4,
			4, 4, 4, 3,
			2, 2, 2, 2,
			2, 2, 2, 2,
			2, 2, 2, 2,
			2, 2, 2, 3,
			4, 4, 4, 4,
			4, 4, 4, 4,
			5, 5, 5, 5,
			6, 6, 6, 5,
			5, 5, 5, 5,
			3, 3, 3};

		/// <summary>
		/// returns the polylines for the specified tooth, considering the current viewtype
		/// </summary>
		/// <param name="toothName"></param>
		/// <returns></returns>
		public static PolylineCollection GetPolylinesForTooth(string toothName, ViewType currentView)
		{
			PolylineCollection polylines = new PolylineCollection();
			// Only the X of this location is used below: each vertex is offset by the tooth's X
			// and by 0 vertically.
			System.Drawing.Point ptsTooth = PocheUtils.CalcToothLocationByToothName(toothName);

			// For a rear view this loads the file with the r suffix, so the same tooth name yields
			// different vertex text depending on currentView.
			StringReader reader = new StringReader(GetVectorDataForTooth(toothName, currentView));
			string curLine = reader.ReadLine();
				
			// Each text line becomes one vertex, in file order. An empty resource makes the first
			// ReadLine return null, so the collection comes back empty.
			while (curLine != null)
			{
				// A line needs at least five comma-separated fields, or reading vals[4] throws.
				// Field 3 is never read.
				string[] vals = curLine.Split(new char[]{','});
				// The third field is flipped against 162: a value of 40 becomes 162 - 40 = 122,
				// and a value of 162 becomes 0.
				Vertex v = new Vertex(Vertex.GetInt(vals[0]), 
					Vertex.GetFloat(vals[1]), 
					162-Vertex.GetFloat(vals[2]),
					Vertex.GetInt(vals[4]));

				v.Offset(ptsTooth.X,0);
				polylines.Add(v);
			
				curLine = reader.ReadLine();
			}

			reader.Close();
			return polylines;
		}

		/// <summary> 
		/// Read a file (embedde ressource) containing 3D vectors
		/// </summary>
		/// <param name="toothName"></param>
		/// <returns></returns>
		private static string GetVectorDataForTooth(string toothName, ViewType view)
		{
			string ext = "";

			// Only UpperJaw_RearView and LowerJaw_RearView add the r suffix. Front views and any
			// other view value read the plain file.
			if (view == ViewType.UpperJaw_RearView || view == ViewType.LowerJaw_RearView)
				ext = "r"; // we must read the R(ear), i.e a mirrored vector file
			
			// For tooth "+6" in UpperJaw_RearView the name is the assembly name followed by
			// ".Journal.UI.PocheSchema.Graphics.Vectors.+6r.asc". It must match an embedded
			// resource name exactly.
			string filepath = Assembly.GetExecutingAssembly().GetName().Name + string.Format(".Journal.UI.PocheSchema.Graphics.Vectors.{0}{1}.asc", toothName, ext);

			// GetManifestResourceStream returns null for an unknown resource name, and the
			// StreamReader constructor then throws ArgumentNullException, so a tooth name without
			// a matching resource fails here.
			StreamReader sr = new StreamReader(Assembly.GetExecutingAssembly().GetManifestResourceStream(filepath));
			// The whole resource is read into one string, and GetPolylinesForTooth then parses
			// that string line by line.
			string s = sr.ReadToEnd();
			sr.Close();

			return s;
		}

		/// <summary>
		/// Holds the unmapped cement-line tables, one per view. Each is filled by the first
		/// GetDefaultCementLine call for its view, and the same instance is returned on every later
		/// call.
		/// </summary>
		private static Hashtable htUJFV = null;
		private static Hashtable htUJRV = null;
		private static Hashtable htLJFV = null;
		private static Hashtable htLJRV = null;
		
		/// <summary>
		/// Holds the mapped copies of the tables above. Each is filled by
		/// GetMappedDefaultCementLine using the layer manager passed on the first call for that
		/// view, and later calls return the cached table whatever layer manager they pass.
		/// </summary>
		private static Hashtable htmUJFV = null;
		private static Hashtable htmUJRV = null;
		private static Hashtable htmLJFV = null;
		private static Hashtable htmLJRV = null;



	
		/// <summary>
		/// Maps the points in the hashtable to the specified layer
		/// </summary>
		/// <param name="ht"></param>
		/// <param name="lm"></param>
		/// <returns></returns>
		private static Hashtable MapPointsInHashtable(Hashtable ht, ILayerManager lm)
		{
			// Builds a new table and new arrays, so the cached unmapped points stay unchanged.
			Hashtable nht = new Hashtable();
			
			foreach (DictionaryEntry de in ht)
			{
				// Values must be Point arrays and keys must be strings, which holds for every
				// table GetDefaultCementLine builds.
				System.Drawing.Point[] pts = (System.Drawing.Point[])de.Value;
 
				System.Drawing.Point[] npts = new System.Drawing.Point[pts.Length]; 

				for (int i = 0;i<pts.Length;i++)
				{
					System.Drawing.Point pt = pts[i];
					// Each point is mapped with its own tooth key and keeps its position, so index
					// i in the result corresponds to index i in the source.
					npts[i] = lm.MapToothPointToLayer(pt, (string)de.Key);					
				}
				nht[de.Key] = npts;
			}
			return nht;
		}

		/// <summary>
		/// Chooses the cache for lm.CurrentView and builds it on first use from the unmapped table
		/// for the same view. Any other view throws.
		/// </summary>
		public static Hashtable GetMappedDefaultCementLine(ILayerManager lm)
		{
			if (lm.CurrentView == ViewType.UpperJaw_FrontView)
			{
				if (htmUJFV == null)
					htmUJFV = MapPointsInHashtable(GetDefaultCementLine(lm.CurrentView), lm);
			
				return htmUJFV;
				
			}
			else if (lm.CurrentView == ViewType.UpperJaw_RearView)
			{
				if (htmUJRV == null)
					htmUJRV = MapPointsInHashtable(GetDefaultCementLine(lm.CurrentView), lm);
			
				return htmUJRV;
			}
			else if (lm.CurrentView == ViewType.LowerJaw_FrontView)
			{
				if (htmLJFV == null)
					htmLJFV = MapPointsInHashtable(GetDefaultCementLine(lm.CurrentView), lm);
			
				return htmLJFV;
			}
			else if (lm.CurrentView == ViewType.LowerJaw_RearView)
			{
				if (htmLJRV == null)
					htmLJRV = MapPointsInHashtable(GetDefaultCementLine(lm.CurrentView), lm);

				return htmLJRV;
			}
			
			else throw new Exception("unknown viewtype");


		}	


		/// <summary>
		/// Returns hashtable of all default cementline positions for the specified view
		/// </summary>
		/// <param name="view">The view for which to get the coordinates</param>
		/// <returns>Hashtable of default cementline points</returns>
		public static Hashtable GetDefaultCementLine(ViewType view)
		{
			if (view == ViewType.UpperJaw_FrontView)
			{
				// Returns the cached instance itself, so changes a caller makes to the table or to
				// its arrays persist for all later callers.
				if (htUJFV != null) 
					return htUJFV;

				// Builds sixteen tooth keys with three points each, in a fixed order.
				// GetMappedCementLinePoint addresses these points by a 1-based index.
				htUJFV = new Hashtable();

				htUJFV["8+"] = new System.Drawing.Point[] {new System.Drawing.Point(8,95),new System.Drawing.Point(23,92),new System.Drawing.Point(38,94)};
				htUJFV["7+"] = new System.Drawing.Point[] {new System.Drawing.Point(8,96),new System.Drawing.Point(25,92),new System.Drawing.Point(42,94)};
				htUJFV["6+"] = new System.Drawing.Point[] {new System.Drawing.Point(5,95),new System.Drawing.Point(25,92),new System.Drawing.Point(45,93)};
				htUJFV["5+"] = new System.Drawing.Point[] {new System.Drawing.Point(5,96),new System.Drawing.Point(16,91),new System.Drawing.Point(27,94)};	
				htUJFV["4+"] = new System.Drawing.Point[] {new System.Drawing.Point(7,97),new System.Drawing.Point(18,92),new System.Drawing.Point(29,93)}; 
				htUJFV["3+"] = new System.Drawing.Point[] {new System.Drawing.Point(6,100),new System.Drawing.Point(18,91),new System.Drawing.Point(31,100)};
				htUJFV["2+"] = new System.Drawing.Point[] {new System.Drawing.Point(3,100),new System.Drawing.Point(13,94),new System.Drawing.Point(23,96)};
				htUJFV["1+"] = new System.Drawing.Point[] {new System.Drawing.Point(5,102),new System.Drawing.Point(20,92),new System.Drawing.Point(35,103)};

				htUJFV["+1"] = new System.Drawing.Point[] {new System.Drawing.Point(7,106),new System.Drawing.Point(23,92),new System.Drawing.Point(39,105)};
				htUJFV["+2"] = new System.Drawing.Point[] {new System.Drawing.Point(8,105),new System.Drawing.Point(19,93),new System.Drawing.Point(30,96)};
				htUJFV["+3"] = new System.Drawing.Point[] {new System.Drawing.Point(5,105),new System.Drawing.Point(18,91),new System.Drawing.Point(31,96)};
				htUJFV["+4"] = new System.Drawing.Point[] {new System.Drawing.Point(5,96),new System.Drawing.Point(16,90),new System.Drawing.Point(27,95)};	
				htUJFV["+5"] = new System.Drawing.Point[] {new System.Drawing.Point(5,97),new System.Drawing.Point(16,92),new System.Drawing.Point(27,96)}; 
				htUJFV["+6"] = new System.Drawing.Point[] {new System.Drawing.Point(5,94),new System.Drawing.Point(24,90),new System.Drawing.Point(43,94)};
				htUJFV["+7"] = new System.Drawing.Point[] {new System.Drawing.Point(8,93),new System.Drawing.Point(27,91),new System.Drawing.Point(46,93)};
				htUJFV["+8"] = new System.Drawing.Point[] {new System.Drawing.Point(6,92),new System.Drawing.Point(22,91),new System.Drawing.Point(38,92)};

				return htUJFV;
			}
			else if (view == ViewType.UpperJaw_RearView)
			{
				if (htUJRV != null) 
					return htUJRV;

				// Uses the same sixteen keys as the upper front view, with coordinates for the
				// rear view.
				htUJRV = new Hashtable();

				htUJRV["+1"] = new System.Drawing.Point[] {new System.Drawing.Point(7,106),new System.Drawing.Point(23,95),new System.Drawing.Point(38,104)};
				htUJRV["+2"] = new System.Drawing.Point[] {new System.Drawing.Point(6,106),new System.Drawing.Point(17,95),new System.Drawing.Point(29,98)};
				htUJRV["+3"] = new System.Drawing.Point[] {new System.Drawing.Point(4,105),new System.Drawing.Point(17,92),new System.Drawing.Point(30,97)};
				htUJRV["+4"] = new System.Drawing.Point[] {new System.Drawing.Point(5,103),new System.Drawing.Point(12,95),new System.Drawing.Point(20,95)};	
				htUJRV["+5"] = new System.Drawing.Point[] {new System.Drawing.Point(7,100),new System.Drawing.Point(17,93),new System.Drawing.Point(27,96)}; 
				htUJRV["+6"] = new System.Drawing.Point[] {new System.Drawing.Point(8,96),new System.Drawing.Point(27,93),new System.Drawing.Point(45,95)};
				htUJRV["+7"] = new System.Drawing.Point[] {new System.Drawing.Point(10,95),new System.Drawing.Point(27,93),new System.Drawing.Point(44,95)};
				htUJRV["+8"] = new System.Drawing.Point[] {new System.Drawing.Point(8,93),new System.Drawing.Point(24,92),new System.Drawing.Point(39,91)};

				htUJRV["1+"] = new System.Drawing.Point[] {new System.Drawing.Point(5,107),new System.Drawing.Point(20,93),new System.Drawing.Point(34,104)};
				htUJRV["2+"] = new System.Drawing.Point[] {new System.Drawing.Point(2,104),new System.Drawing.Point(12,95),new System.Drawing.Point(23,102)};
				htUJRV["3+"] = new System.Drawing.Point[] {new System.Drawing.Point(6,100),new System.Drawing.Point(17,95),new System.Drawing.Point(29,104)};
				htUJRV["4+"] = new System.Drawing.Point[] {new System.Drawing.Point(9,98),new System.Drawing.Point(19,94),new System.Drawing.Point(29,98)};	
				htUJRV["5+"] = new System.Drawing.Point[] {new System.Drawing.Point(6,96),new System.Drawing.Point(17,93),new System.Drawing.Point(27,97)}; 
				htUJRV["6+"] = new System.Drawing.Point[] {new System.Drawing.Point(11,95),new System.Drawing.Point(29,95),new System.Drawing.Point(47,99)};
				htUJRV["7+"] = new System.Drawing.Point[] {new System.Drawing.Point(11,98),new System.Drawing.Point(28,95),new System.Drawing.Point(45,98)};
				htUJRV["8+"] = new System.Drawing.Point[] {new System.Drawing.Point(8,97),new System.Drawing.Point(23,97),new System.Drawing.Point(38,96)};
				
				return htUJRV;
			}
			else if (view == ViewType.LowerJaw_FrontView)
			{
				if (htLJFV != null) 
					return htLJFV;

				// Lower-jaw keys put a minus sign where upper-jaw keys put a plus sign. There are
				// again sixteen keys with three points each, inserted here in a different order,
				// which does not matter for a Hashtable.
				htLJFV = new Hashtable();

				htLJFV["8-"] = new System.Drawing.Point[] {new System.Drawing.Point(4,57),new System.Drawing.Point(19,59),new System.Drawing.Point(33,57)};
				htLJFV["-1"] = new System.Drawing.Point[] {new System.Drawing.Point(7,55),new System.Drawing.Point(14,57),new System.Drawing.Point(21,53)};
				htLJFV["-2"] = new System.Drawing.Point[] {new System.Drawing.Point(6,54),new System.Drawing.Point(16,54),new System.Drawing.Point(23,53)};
				htLJFV["-3"] = new System.Drawing.Point[] {new System.Drawing.Point(6,48),new System.Drawing.Point(17,56),new System.Drawing.Point(28,52)};
				htLJFV["-4"] = new System.Drawing.Point[] {new System.Drawing.Point(7,53),new System.Drawing.Point(18,56),new System.Drawing.Point(29,54)};
				htLJFV["-5"] = new System.Drawing.Point[] {new System.Drawing.Point(9,55),new System.Drawing.Point(19,58),new System.Drawing.Point(29,55)};
				htLJFV["-6"] = new System.Drawing.Point[] {new System.Drawing.Point(12,56),new System.Drawing.Point(33,57),new System.Drawing.Point(54,55)};
				htLJFV["-7"] = new System.Drawing.Point[] {new System.Drawing.Point(8,56),new System.Drawing.Point(27,56),new System.Drawing.Point(45,55)};
				htLJFV["-8"] = new System.Drawing.Point[] {new System.Drawing.Point(9,55),new System.Drawing.Point(24,55),new System.Drawing.Point(39,54)};
				htLJFV["1-"] = new System.Drawing.Point[] {new System.Drawing.Point(6,55),new System.Drawing.Point(14,57),new System.Drawing.Point(22,52)};
				htLJFV["2-"] = new System.Drawing.Point[] {new System.Drawing.Point(7,54),new System.Drawing.Point(15,57),new System.Drawing.Point(23,52)}; 
				htLJFV["3-"] = new System.Drawing.Point[] {new System.Drawing.Point(8,54),new System.Drawing.Point(18,59),new System.Drawing.Point(28,54)}; 
				htLJFV["4-"] = new System.Drawing.Point[] {new System.Drawing.Point(8,54),new System.Drawing.Point(18,59),new System.Drawing.Point(28,52)}; 
				htLJFV["5-"] = new System.Drawing.Point[] {new System.Drawing.Point(6,55),new System.Drawing.Point(16,59),new System.Drawing.Point(26,54)}; 
				htLJFV["6-"] = new System.Drawing.Point[] {new System.Drawing.Point(7,56),new System.Drawing.Point(27,59),new System.Drawing.Point(48,57)};
				htLJFV["7-"] = new System.Drawing.Point[] {new System.Drawing.Point(7,58),new System.Drawing.Point(26,59),new System.Drawing.Point(44,56)};
				
				return htLJFV;
			}
			else if (view == ViewType.LowerJaw_RearView)
			{
				if (htLJRV != null) 
					return htLJRV;
				
				htLJRV = new Hashtable();

				htLJRV["-1"] = new System.Drawing.Point[] {new System.Drawing.Point(8,53),new System.Drawing.Point(16,55),new System.Drawing.Point(24,50)};
				htLJRV["-2"] = new System.Drawing.Point[] {new System.Drawing.Point(6,53),new System.Drawing.Point(15,55),new System.Drawing.Point(23,51)};
				htLJRV["-3"] = new System.Drawing.Point[] {new System.Drawing.Point(7,48),new System.Drawing.Point(18,55),new System.Drawing.Point(28,49)};
				htLJRV["-4"] = new System.Drawing.Point[] {new System.Drawing.Point(9,52),new System.Drawing.Point(18,55),new System.Drawing.Point(29,53)};
				htLJRV["-5"] = new System.Drawing.Point[] {new System.Drawing.Point(9,54),new System.Drawing.Point(18,55),new System.Drawing.Point(29,52)};
				htLJRV["-6"] = new System.Drawing.Point[] {new System.Drawing.Point(12,54),new System.Drawing.Point(33,56),new System.Drawing.Point(53,55)};
				htLJRV["-7"] = new System.Drawing.Point[] {new System.Drawing.Point(8,53),new System.Drawing.Point(26,55),new System.Drawing.Point(44,54)};
				htLJRV["-8"] = new System.Drawing.Point[] {new System.Drawing.Point(9,53),new System.Drawing.Point(24,54),new System.Drawing.Point(39,54)};
				htLJRV["1-"] = new System.Drawing.Point[] {new System.Drawing.Point(8,53),new System.Drawing.Point(16,55),new System.Drawing.Point(24,49)};
				htLJRV["2-"] = new System.Drawing.Point[] {new System.Drawing.Point(8,53),new System.Drawing.Point(17,54),new System.Drawing.Point(25,49)};
				htLJRV["3-"] = new System.Drawing.Point[] {new System.Drawing.Point(10,53),new System.Drawing.Point(20,55),new System.Drawing.Point(29,52)}; 
				htLJRV["4-"] = new System.Drawing.Point[] {new System.Drawing.Point(8,54),new System.Drawing.Point(18,55),new System.Drawing.Point(28,52)}; 
				htLJRV["5-"] = new System.Drawing.Point[] {new System.Drawing.Point(6,55),new System.Drawing.Point(17,56),new System.Drawing.Point(28,50)}; 
				htLJRV["6-"] = new System.Drawing.Point[] {new System.Drawing.Point(10,54),new System.Drawing.Point(31,56),new System.Drawing.Point(52,53)};
				htLJRV["7-"] = new System.Drawing.Point[] {new System.Drawing.Point(6,54),new System.Drawing.Point(25,56),new System.Drawing.Point(44,54)};
				htLJRV["8-"] = new System.Drawing.Point[] {new System.Drawing.Point(5,57),new System.Drawing.Point(19,56),new System.Drawing.Point(34,55)};

				return htLJRV;
			}
			else throw new Exception("Deafult cement line data is not available for specified view");
		}

		public static Point GetMappedCementLinePoint(string location, ILayerManager lm)
		{
			// The first two characters form the tooth key and the character at index 3 is a
			// 1-based point index; the character at index 2 is skipped. For "+6.2" the key is "+6"
			// and idx is 2, which selects pts[1]. A string shorter than four characters throws,
			// and a non-digit at index 3 makes int.Parse throw.
			string toothname = location.Substring(0,2);
			int idx = int.Parse(location.Substring(3,1));
			// A tooth key that is not in the table gives null here, and the next line then throws
			// NullReferenceException.
			System.Drawing.Point[] pts = ((System.Drawing.Point[])GetMappedDefaultCementLine(lm)[toothname]);
			// idx must be 1, 2 or 3, since every cement-line entry holds exactly three points.
			System.Drawing.Point pt = pts[idx-1];
			return pt;
			

		}



		public static Hashtable GetHolePositions(ViewType view)
		{
			// Builds a fresh table on every call, unlike the cement-line tables, so a caller may
			// change the result without affecting later results.
			Hashtable ht = new Hashtable();

			// The four checks are separate ifs with no final else, so a view that matches none of
			// them returns an empty table instead of throwing.
			if (view == ViewType.UpperJaw_FrontView)
			{
				// The upper front view has entries only for teeth 4 to 8 on each side: two points
				// for teeth 4 and 5, and one point for teeth 6 to 8.
				ht["+4"] = new System.Drawing.Point[] {new System.Drawing.Point(4,61), new System.Drawing.Point(24,61)};
				ht["+5"] = new System.Drawing.Point[] {new System.Drawing.Point(4,61), new System.Drawing.Point(24,61)};	
				ht["+6"] = new System.Drawing.Point[] {new System.Drawing.Point(26,61)}; // the only one
				ht["+7"] = new System.Drawing.Point[] {new System.Drawing.Point(30,64)}; // the only one
				ht["+8"] = new System.Drawing.Point[] {new System.Drawing.Point(29,59)}; // the only one
	
				ht["4+"] = new System.Drawing.Point[] {new System.Drawing.Point(4,61), new System.Drawing.Point(24,61)};	
				ht["5+"] = new System.Drawing.Point[] {new System.Drawing.Point(4,61), new System.Drawing.Point(24,61)}; 
				ht["6+"] = new System.Drawing.Point[] {new System.Drawing.Point(23,61)}; // the only one
				ht["7+"] = new System.Drawing.Point[] {new System.Drawing.Point(19,62)}; // the only one
				ht["8+"] = new System.Drawing.Point[] {new System.Drawing.Point(16,62)};// the only one
				
			}
			if (view == ViewType.UpperJaw_RearView)
			{
				// The upper rear view lists teeth 6 to 8 on each side, with two points each.
				ht["+6"] = new System.Drawing.Point[] {new System.Drawing.Point(16,81), new System.Drawing.Point(39,82)};
				ht["+7"] = new System.Drawing.Point[] {new System.Drawing.Point(23,74), new System.Drawing.Point(41,75)};	
				ht["+8"] = new System.Drawing.Point[] {new System.Drawing.Point(22,75), new System.Drawing.Point(34,78)}; 
	
				ht["6+"] = new System.Drawing.Point[] {new System.Drawing.Point(16,83), new System.Drawing.Point(40,79)};	
				ht["7+"] = new System.Drawing.Point[] {new System.Drawing.Point(15,76), new System.Drawing.Point(33,77)}; 
				ht["8+"] = new System.Drawing.Point[] {new System.Drawing.Point(14,84), new System.Drawing.Point(26,82)};
				
			}
			if (view == ViewType.LowerJaw_FrontView)
			{
				 // The lower views list only teeth 6 to 8 on each side, with a single point each.
				 ht["-6"] = new System.Drawing.Point[] {new System.Drawing.Point(31,85)};
				ht["-7"] = new System.Drawing.Point[] {new System.Drawing.Point(25,91)}; // the only one
				ht["-8"] = new System.Drawing.Point[] {new System.Drawing.Point(25,81)}; // the only one

				ht["6-"] = new System.Drawing.Point[] {new System.Drawing.Point(27,85)};
				ht["7-"] = new System.Drawing.Point[] {new System.Drawing.Point(26,91)}; // the only one
				ht["8-"] = new System.Drawing.Point[] {new System.Drawing.Point(16,80)}; // the only one
				
			}
			if (view == ViewType.LowerJaw_RearView)
			{
				 ht["-6"] = new System.Drawing.Point[] {new System.Drawing.Point(32,79)};
				ht["-7"] = new System.Drawing.Point[] {new System.Drawing.Point(24,81)}; // the only one
				ht["-8"] = new System.Drawing.Point[] {new System.Drawing.Point(27,77)}; // the only one

				ht["6-"] = new System.Drawing.Point[] {new System.Drawing.Point(29,80)};
				ht["7-"] = new System.Drawing.Point[] {new System.Drawing.Point(29,80)}; // the only one
				ht["8-"] = new System.Drawing.Point[] {new System.Drawing.Point(20,78)}; // the only one
			
				
			}

			return ht;
		}



		public static int[] GetDefaultMucoValues(ViewType view)
		{
			// Three cases return a shared static array, and the fourth returns a new array. An
			// unhandled view throws ArgumentOutOfRangeException.
			switch(view)
			{
				case ViewType.UpperJaw_FrontView:
					return DEFAULT_MUCO_UPPER_FRONT;
				case ViewType.UpperJaw_RearView:
					// Returns a new zero-filled array of 63 entries, the same length as the three
					// shared arrays, so writes to it affect no other caller.
					return new int[63];
				case ViewType.LowerJaw_FrontView:
					return DEFAULT_MUCO_LOWER_FRONT;
				case ViewType.LowerJaw_RearView:
					return DEFAULT_MUCO_LOWER_REAR;
				default:
					throw new ArgumentOutOfRangeException("view");
			
			}
		}
	}
}
