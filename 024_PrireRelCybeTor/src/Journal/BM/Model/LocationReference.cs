/*
 * Resolves a set of anatomy ids to JournalLocationObject entries through the data manager's
 * Locations table and builds two display strings from them. Text comes from a sorted copy of the
 * entries: entries with AnatomyId 313 are dropped, and surface entries, roots and teeth are sorted
 * into per-group lists. Runs of neighbouring teeth collapse into "a:b" ranges, and the lists are
 * joined in a fixed order. FDIText walks the same sorted list in reverse and writes each whole
 * tooth in FDI notation, with laterality digits mapped to letters. Both strings are computed once,
 * in the constructor, and equality and hash code depend only on Text.
 */
using System;
using System.Collections;
using System.Diagnostics;
using System.Globalization;
using System.Reflection;
using System.Resources;
using System.Text;


using log4net;

using PrireRel.Journal;
using PrireRel.CybeTor.Data;
namespace PrireRel.CybeTor.Journal.BM.Model
{
	/// <summary>
	/// Summary description for LocationReference.
	/// </summary>
	public class LocationReference
	{
		/// <summary>
		/// Logger to be used.
		/// </summary>
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		/// <summary>
		/// Holds the resolved entries in the order the ids were given; the text builders sort
		/// copies, so this order is kept.
		/// </summary>
		private ArrayList locationObjects = new ArrayList();
  
		/// <summary>
		/// These are bucket lists chosen by getRestNumber from the focus string, and consumeTeeth
		/// recreates them on each call. setOrder writes only sb1 to sb4, so sb5 entries reach the
		/// output only after insertBabyTeeth copies them into the other four.
		/// </summary>
		ArrayList sb1, sb2, sb3, sb4, sb5;
		/// <summary>
		/// Holds "focus.laterality" strings for surface entries, built by consumeSubfaces; further
		/// laterality codes of the same focus are appended by addLaterrality.
		/// </summary>
		ArrayList subfaces;

		string innerText = "";
    string innerFDIText = "";
		
		/// <summary>
		/// Orders by FocusSksCode, then by LateralitySksCode, with a null laterality code sorting
		/// after any non-null one; equal focus codes with equal (or both null) laterality codes
		/// compare as 0.
		/// </summary>
		class LocationTextSorter:IComparer
		{
     // Compares two objects and returns a value
     // indicating whether one is less than, equal to,
     // or greater than the other.
     public int Compare(Object x, Object y)
     {
       JournalLocationObject o1 = (JournalLocationObject) x;
       JournalLocationObject o2=(JournalLocationObject) y;
       if (o1.FocusSksCode == o2.FocusSksCode)
       {
          if(o1.LateralitySksCode == o2.LateralitySksCode)
          {
            return 0;
          }
          if(o1.LateralitySksCode == null && o2.LateralitySksCode != null)
          {
            return 1;
          }
          if(o1.LateralitySksCode != null && o2.LateralitySksCode == null)
          {
            return -1;
          }
          // Both laterality codes are non-null here, so this is a plain culture-sensitive string
          // comparison.
          return o1.LateralitySksCode.CompareTo(o2.LateralitySksCode);
       }
       else
       {
         return o1.FocusSksCode.CompareTo(o2.FocusSksCode);
       }
     }
		}
 

		/// <summary>
		/// Throws ArgumentException from addToLocationList when there is no data manager or the id
		/// does not resolve.
		/// </summary>
		public LocationReference(int anatomyId)
		{
			if (log.IsDebugEnabled)
			{
				log.Debug("Location reference constructed from single int  : "+anatomyId);
			}
			addToLocationList(anatomyId);
			innerText = calcText();
      innerFDIText = calcFDIText();
		}

		/// <summary>
		/// Resolves each id in order; the first id that fails to resolve throws, so no object is
		/// returned.
		/// </summary>
		public LocationReference(int[] anatomyId)
		{
			if (log.IsDebugEnabled)
			{
				log.Debug("Location reference constructed from array int  : "+anatomyId);
			}
			
			for (int i =0 ; i < anatomyId.Length; i++) {
				addToLocationList(anatomyId[i]);
			}
			innerText = calcText();
      innerFDIText = calcFDIText();
		}

		/// <summary>
		/// Sorting first matters: consumeSubfaces relies on entries with the same focus code being
		/// adjacent. Only the text written into the builder is used as the result.
		/// </summary>
		private string calcText()
		{	
			ArrayList locationList = new ArrayList();
			locationList.AddRange(locationObjects);
			locationList.Sort(new LocationTextSorter());
			StringBuilder sb = new StringBuilder();
			// Only empty strings are appended for removed entries, so sb is still empty and
			// consumeTeeth sees nothing to prepend.
			locationList = consumeWholePatientRegistrations(locationList, sb); 
			locationList  = consumeTeeth(locationList,sb);
			return sb.ToString();
		}

    /// <summary>
    /// Consecutive entries that resolve to the same whole tooth share one token: the first writes
    /// the full ToFDI form, and later ones add only their mapped laterality letters. For example,
    /// lateralities "1" then "2" on one tooth give "&lt;fdi&gt;.o" followed by "m", which reads
    /// "&lt;fdi&gt;.om". Different teeth are separated by commas.
    /// </summary>
    private string calcFDIText()
    {	
      ArrayList diList = new ArrayList();
      diList.AddRange(locationObjects);
      diList.Sort(new LocationTextSorter());
      diList.Reverse();
      StringBuilder sb = new StringBuilder();
      bool first = true;
      JournalLocationObject last =null;
      foreach(JournalLocationObject jlo in diList)
      {
        if(jlo.AnatomyId !=313)
        { 
          // The flag turns false once anything has been written, so a comma is only placed between
          // tokens and never at the start.
          if(sb.Length>0)
            first =false;
          if(last!=null)
          {
            if(LastWholeTooth(last) == LastWholeTooth(jlo))
            {
              if(!string.IsNullOrEmpty(jlo.Laterality))
                sb.Append(resolveFDILaterality(jlo.Laterality));
              
            }
            else
            {
              if(!first)
                sb.Append(",");
              sb.Append(ToFDI(jlo));
            }
          }
          else
          {
            sb.Append(ToFDI(jlo));
          }
          last = jlo;

        }
        else
        {
          sb.Append("");
        }
      }

      return sb.ToString();
    }
    




 
    private bool isNumeric(string val, NumberStyles NumberStyle)
    {
      Double result;
      return Double.TryParse(val, NumberStyle, CultureInfo.CurrentCulture, out result);
    }



    /// <summary>
    /// Keeps any focus text before the last occurrence of the whole tooth's name, then appends the
    /// FDI number and, when there is a laterality, a dot plus its mapped letters.
    /// </summary>
    private string ToFDI(JournalLocationObject jlo)
    {
      StringBuilder sb = new StringBuilder();
      int lwtId = LastWholeTooth(jlo);
      string statToothString =JournalHelper.CalcToothNameFromAnatomiId(lwtId).ToString();
      
      int index = jlo.Focus.LastIndexOf(statToothString);
      if(index != -1)
      {
        sb.Append(jlo.Focus.Substring(0,index));
      }
      sb.Append(JournalHelper.AnatomyIdToFDI(lwtId));
      if(!string.IsNullOrEmpty(jlo.Laterality))
      {
        sb.Append("."+resolveFDILaterality(jlo.Laterality));
      }
      return sb.ToString();
    }

    /// <summary>
    /// Maps digits 1 to 5 to o, m, v, d and l and passes any other character through; for example,
    /// "13" becomes "ov".
    /// </summary>
    private string resolveFDILaterality(string ts)
    {
      StringBuilder sb = new StringBuilder();
      foreach(char c in ts)
      {
        switch(c)
        {
          case '1' : sb.Append("o");break;
          case '2' : sb.Append("m");break;
          case '3' : sb.Append("v");break;
          case '4' : sb.Append("d");break;
          case '5' : sb.Append("l");break;
          default: sb.Append(c.ToString());break;
        }
      }
      return sb.ToString();
    }

		/// <summary>
		/// The lookup key is the id as a decimal string. An entry that is missing or not a
		/// JournalLocationObject gives null after the "as" cast and raises ArgumentException.
		/// </summary>
		private void addToLocationList(int anatomyId)
		{
			if(DataManagerFactory.JournalEntryDataManager != null)
			{
				var loc = DataManagerFactory.JournalEntryDataManager.Locations[""+anatomyId] as JournalLocationObject;
				if(log.IsDebugEnabled)
				{
					log.Debug(" found location object " +loc+" for anatomyId "+anatomyId);
				}
				if(loc == null)
				{
					throw new ArgumentException("Unable to resolve anatomyId " + anatomyId +"to JournalLocationObject. Has data manager been initialized properly?");
				}
				locationObjects.Add(loc);
			}
			else
			{
				throw new ArgumentException("Creation of LocationReference w/o journalEntryManager being present.");
			}
		}

		/// <summary>
		/// Accessor for array of the journalLocations that resolves to this location reference
		/// </summary>
		public JournalLocationObject[] Locations
		{
			get
			{
				return (JournalLocationObject[])locationObjects.ToArray(typeof (JournalLocationObject)) ;
			}
		}
		


		/// <summary>
		/// Accessor for inner text of this location reference
		/// Which is a textual representation of the location
		/// </summary>
		public string Text
		{
			get
			{
				return innerText;
			}
		}

    /// <summary>
    /// Accessor for inner text of this location reference
    /// Which is a textual representation of the location
    /// </summary>
    public string FDIText
    {
      get
      {
        return innerFDIText;
      }
    }
 

		/// <summary>
		/// Consume wholePatientregistrations from al, and appending textual
		/// representations to the given stringBuilder, and return an arrayList without wholePatientregistrations in it
		/// </summary>
		/// <param name="al"></param>
		/// <param name="sb"></param>
		/// <returns></returns>
		private ArrayList consumeWholePatientRegistrations(ArrayList al, StringBuilder sb)
		{
			// Keeps the remaining entries in their incoming order.
			ArrayList out1 = new ArrayList();
			foreach(JournalLocationObject jlo in al)
			{
				if(jlo.AnatomyId !=313)
				{ 
					out1.Add(jlo);
				}
				else
				{
					sb.Append("");
				}
			}
			return out1;
		}

		/// <summary>
		/// Consume whole teeth - from the full list of 
		/// journalLocationObjects in this LocationReference
		/// </summary>
		/// <param name="al"></param>
		/// <param name="sb"></param>
		/// <returns></returns>
		private ArrayList consumeTeeth(ArrayList al, StringBuilder sb)
		{
      // The steps run in a fixed order. The buckets are reset, surface entries are pulled into
      // subfaces, roots go straight into buckets, and the remaining teeth are walked to build
      // ranges. Then sb5 and subfaces are merged into sb1 to sb4 and the result is joined. Entries
      // that are not teeth are returned.
      bool prepend = false;
      if(sb.Length>0)
      {
        prepend = true;
      }
      sb1 = new ArrayList();
      sb2 = new ArrayList();
      sb3 = new ArrayList();
      sb4 = new ArrayList();
      sb5 = new ArrayList();
      subfaces = new ArrayList();
      al=consumeSubfaces(al,sb);
      al = consumeRoots(al,sb);

      bool inRange = false;

      ArrayList pass1 = new ArrayList();

      JournalLocationObject last = null;
      JournalLocationObject rangeStart = null;
      log.Debug("Received "+al.Count+" for consumeTeeth");
      int pc = 1;
		  // Each tooth that starts a run is appended under its own focus, and each following
		  // neighbour only raises pc. For example, with teeth A, B and C in one jaw whose
		  // AnatomyIds step by 6, A is appended, and B and C raise pc to 3. Closing the run then
		  // replaces A's entry with "C.Focus:A.Focus".
		  foreach(JournalLocationObject jlo in al)
		  {

        log.Debug("testing : "+jlo);
        if(!isTooth(jlo))
        {
          log.Debug("not a tooth "+jlo);
          pass1.Add(jlo);
          continue;
        }

        if(rangeStart == null)
        {
          log.Debug("First in range "+jlo);
          // first run 
          pc =1;
          rangeStart = jlo;
          if(prepend)
          {
            prepend = false;
          }
          setAppend(rangeStart.Focus, jlo);
          last = rangeStart;
          continue;
        }


        if(!isPreviousTooth(last,jlo))
        {

          //replace the range with the new full range.
          if(pc>1)
          {
            // Nothing is appended between a run's start and its end, so the last element of
            // rangeStart's bucket is the entry added for rangeStart.
            removeAppend(rangeStart);
            setAppend(last.Focus+":"+rangeStart.Focus,rangeStart);
            last = jlo;
            rangeStart = jlo;
          }
          pc =1;
          rangeStart =jlo;
          setAppend(jlo.Focus, jlo);

        }
        else
        {
          log.Debug("Range in motion "+jlo);

          pc++;
        }
        last = jlo;
		  }

      // A run still open after the loop is closed as inside it; with no teeth, last and rangeStart
      // are both null and nothing happens.
      if(last != rangeStart)
      {
        if(pc>1)
        {
          removeAppend(rangeStart);
          setAppend(last.Focus+":"+rangeStart.Focus, rangeStart);
          inRange =true;

        }
                  
        if(inRange==true)
        {
          inRange = false;
        }
        else
        {
          
          setAppend(last.Focus, last);
        }
      }

      insertBabyTeeth();
      insertSubfaces();


      // A separating comma is added only when earlier text exists and the buckets hold at least
      // one entry.
      if(sb.Length>0 && getTotalSize()>0)
        sb.Append(",");
      sb.Append(setOrder());

      return pass1;
		}

    private void setAppend(string s, JournalLocationObject jlo)
    {

      switch(getRestNumber(jlo))
      {
        case 1: sb1.Add(s);break;
        case 2: sb2.Add(s);break;
        case 3: sb3.Add(s);break;
        case 4: sb4.Add(s);break;
        case 5: sb5.Add(s);break;
        default:sb1.Add(s);break;
      }
    }
    /// <summary>
    /// Appends s to the subfaces string for this entry's focus and laterality; consumeSubfaces
    /// added that exact string for the same entry, so IndexOf finds it.
    /// </summary>
    private void addLaterrality(string s ,JournalLocationObject jlo)
    {
      string temp = "";
      temp = subfaces[subfaces.IndexOf(jlo.Focus+"."+jlo.Laterality)].ToString();
      temp+=s;
      subfaces[subfaces.IndexOf(jlo.Focus+"."+jlo.Laterality)]=temp;
    }

    /// <summary>
    /// Removes the newest element of the entry's bucket; it does nothing only when all five buckets
    /// are empty.
    /// </summary>
    private void removeAppend(JournalLocationObject jlo)
    {
      if(getTotalSize()>0)
      {
        switch(getRestNumber(jlo))
        {
          case 1: sb1.RemoveAt(sb1.Count-1);break;
          case 2: sb2.RemoveAt(sb2.Count-1);break;
          case 3: sb3.RemoveAt(sb3.Count-1);break;
          case 4: sb4.RemoveAt(sb4.Count-1);break;
          case 5: sb5.RemoveAt(sb5.Count-1);break;
          default: break;
        }
      }
    }
    private int getTotalSize()
    {
      return sb1.Count+sb2.Count+sb3.Count+sb4.Count+sb5.Count;
    }

    /// <summary>
    /// Examples: "1+" gives 1, "+1" gives 2, "1-" gives 3, "-1" gives 4, and any focus longer than
    /// two characters gives 5. A focus that starts with a digit needs a second character.
    /// </summary>
    private static int getRestNumber(JournalLocationObject jlo)
    {
      if(jlo.Focus.Length>2)
        return 5;
      if(Char.IsDigit(jlo.Focus[0]))
      {
        if(jlo.Focus[1].ToString()=="+")
          return 1;
        return 3;
      }
      else
      {
        if(jlo.Focus[0].ToString()=="+")
          return 2;
        return 4;

      }

    }

    /// <summary>
    /// Reads each of sb1 to sb4 from last to first, skipping empty strings. A comma goes before
    /// every later entry longer than one character, while one-character entries join the previous
    /// text directly. For example, sb1 holding ["2+","1+"] yields "1+,2+".
    /// </summary>
    private StringBuilder setOrder()
    {
      StringBuilder sb = new StringBuilder();

      bool first = true;
      for(int i = sb1.Count-1; i>-1 ; i--)
      {
        if(!string.IsNullOrEmpty(sb1[i].ToString()))
        {
          if(!first && sb1[i].ToString().Length>1)
            sb.Append(",");
          else
            first = false;
          sb.Append(sb1[i]);
        }
      }
      for(int i = sb2.Count-1; i>-1 ; i--)
      {
        if(!string.IsNullOrEmpty(sb2[i].ToString()))
        {
          if(!first && sb2[i].ToString().Length>1)
            sb.Append(",");
          else
            first = false;
          sb.Append(sb2[i]);
        }
      }
      for(int i = sb3.Count-1; i>-1 ; i--)
      {
        if(!string.IsNullOrEmpty(sb3[i].ToString()))
        {
          if(!first && sb3[i].ToString().Length>1)
            sb.Append(",");
          else
            first = false;
          sb.Append(sb3[i]);
        }
      }
      for(int i = sb4.Count-1; i>-1 ; i--)
      {
        if(!string.IsNullOrEmpty(sb4[i].ToString()))
        {
          if(!first && sb4[i].ToString().Length>1)
            sb.Append(",");
          else
            first = false;
          sb.Append(sb4[i]);
        }
      }
      return sb;
    }

    // for numbers only
    private ArrayList sortAsInt(ArrayList al)
    {
      if(al.Count ==0)
        return al;
      System.Collections.Generic.List<string> temp = new System.Collections.Generic.List<string>();
      ArrayList outp = new ArrayList() ;
      
      for(int i = 0;i< al.Count ; i++)
        temp.Add(al[i].ToString());
      temp.Sort(delegate(string s1, string s2) { return s1.CompareTo(s2);} );
      temp.Reverse();

      for(int i = 0; i< al.Count; i++)
        outp.Add(temp[i].ToString());
      return outp;
    }


    /// <summary>
    /// Two teeth are neighbours when UpperJawTooth and PermanentTooth agree and their AnatomyIds
    /// differ by exactly 6 in either direction; for example, 20 and 26 qualify, but 20 and 23 do
    /// not.
    /// </summary>
    private static bool isPreviousTooth(JournalLocationObject last, JournalLocationObject jlo)
    {
      if(!isSameJaw(last,jlo))
      {
        log.Debug("isPreviousTooth:  no [not same jaw]");
        return false;
      }
      if(!isSameAgeSet(last,jlo))
      {
        log.Debug("isPreviousTooth:  no [not same age]");
        return false;
      }

      if(Math.Abs(last.AnatomyId-jlo.AnatomyId)==6)
      {
        log.Debug("isPreviousTooth:  yes [numbers match]");
       
        return true;
      }
      else
      {
        log.Debug("isPreviousTooth:  no [numbers don't match match "+last.AnatomyId+"-"+jlo.AnatomyId+"]");
      }
      return false;
    }


    /// <summary>
    /// Routes each subface string by its leading characters, as getRestNumber does for a
    /// two-character focus. Digit-led strings go in with insertBefore false, and the others with
    /// insertBefore true.
    /// </summary>
    private void insertSubfaces()
    {
      foreach(string ts in subfaces)
      {
        if(ts!=null)
        {
          if(Char.IsDigit(ts[0]))
          {
            if(ts[1].ToString()=="+")
            {
              sb1=insertTooth(ts, sb1,false);
              
            }
            else
            {
              sb3=insertTooth(ts, sb3,false);

            }
          }
          else
          {
           if(ts[0].ToString()=="+")
            sb2=insertTooth(ts,sb2,true);
           else
             sb4=insertTooth(ts, sb4,true);
          }
        }
      }
    }


    /// <summary>
    /// Routes sb5 entries into sb1 to sb4. For digit-led entries the '+' test uses the third
    /// character, so these must be at least three characters long. sb5 itself is left unchanged.
    /// </summary>
    private void insertBabyTeeth()
    {
      foreach(string ts in sb5)
      {
        if(ts!=null)
        {
          if(Char.IsDigit(ts[0]))
          {
            if(ts[2].ToString()=="+")
            {
              sb1=insertTooth(ts, sb1,false);
              
            }
            else
            {
              sb3=insertTooth(ts, sb3,false);

            }
          }
          else
          {
            if(ts[0].ToString()=="+")
              sb2=insertTooth(ts,sb2,true);
            else
              sb4=insertTooth(ts, sb4,true);
          }
        }
      }
    }


    /// <summary>
    /// Range strings are those holding ':' or either of the two jaw words tested below; insertTooth
    /// places them without a numeric comparison.
    /// </summary>
    private bool isRange(string s)
    {
      if(s.Contains(":"))
        return true;
      if(s.Contains("Overkæbe"))
        return true;
      if(s.Contains("Underkæbe"))
        return true;
      return false;
    }
    /// <summary>
    /// Ranges go to the front of the list when insertBefore is false and to the end otherwise.
    /// Other strings are placed by getNumber, and setOrder later reads each list backwards. For a
    /// single-element list with insertBefore false, ["3+"] plus "5+" becomes ["3+","5+"] because 5
    /// is at least 3.
    /// </summary>
    private ArrayList insertTooth(string s, ArrayList sbNew, bool insertBefore)
    {
      int lastInd = 0;

      if(isRange(s))
      {
        if(!insertBefore)
          sbNew.Insert(0,s);
        else
          sbNew.Add(s);
        return sbNew;
      }

      if(sbNew.Count == 0)
      {
        sbNew.Add(s);
        return sbNew;
      }
      if(sbNew.Count == 1)
      {
        
        if(insertBefore)
        {
          
          if(getNumber(s) >= getNumber(sbNew[0].ToString()))
            sbNew.Insert(0,s);
          else
            sbNew.Insert(1,s);
        }
        else
        {
          if(getNumber(s) >= getNumber(sbNew[0].ToString()))
            sbNew.Insert(1, s);
          else
            sbNew.Insert(0, s);
        }
        return sbNew;
      }


      // Scans from the end; an identical string is placed right beside its twin.
      for(int i = sbNew.Count-1;i>-1 ; i--)
      {
        if(s == sbNew[i].ToString())
        {
          if(insertBefore)
            sbNew.Insert(i,s);
          else
            sbNew.Insert(i+1,s);
          return sbNew;
        }
        
        if(insertBefore)
        {
          if(getNumber(s)< getNumber(sbNew[i].ToString()))
          {
            sbNew.Insert(lastInd,s);
            return sbNew;
          }
          else
            lastInd=i;
        }
        else
        {
          if(getNumber(s)< getNumber(sbNew[i].ToString()))
          {
            sbNew.Insert(i,s);
            return sbNew;
          }
          else if (i==0)
          {
            sbNew.Add(s);
            return sbNew;
          }

        }
      }
      sbNew.Insert(lastInd,s);
      return sbNew;
    }

    /// <summary>
    /// Replaces the two jaw words with "0" and "1", cuts at the first ':' and then the first '.',
    /// and strips '+' (or '-' when there is no '+'). It then removes every '0' before parsing. For
    /// example, "3-.15" gives "3-", then 3, and "10+" gives 1. Input that ends up empty, such as
    /// "0+", makes int.Parse throw FormatException.
    /// </summary>
    private int getNumber(string s)
    {

        string innerS = s;
          

        innerS = innerS.Replace("Underkæbe","0");
        innerS = innerS.Replace("Overkæbe","1");

      if(innerS.Contains(":"))
        innerS = innerS.Remove(innerS.IndexOf(":"));
      if(innerS.Contains("."))
        innerS = innerS.Remove(innerS.IndexOf("."));
      if(innerS.Contains("+"))
        innerS = innerS.Replace("+","");
      else
        innerS = innerS.Replace("-","");
      innerS = innerS.Replace("0","");

      int outNumber =int.Parse(innerS);
      return outNumber;
    }

    private static bool isSameAgeSet(JournalLocationObject last, JournalLocationObject jlo)
    {
      
      if(JournalHelper.PermanentTooth(last.AnatomyId)!= JournalHelper.PermanentTooth(jlo.AnatomyId))
        return false;
      return true;
    }

    private static bool isSameJaw(JournalLocationObject last, JournalLocationObject jlo)
    {
      
      if(JournalHelper.UpperJawTooth(last.AnatomyId) != JournalHelper.UpperJawTooth(jlo.AnatomyId))
        return false;
      return true;
    }



    /// <summary>
    /// Each root is appended under its own focus and never joins a range; other entries are
    /// returned in order.
    /// </summary>
    private ArrayList consumeRoots(ArrayList al, StringBuilder sb)
    {
      ArrayList oal = new ArrayList();
      foreach(JournalLocationObject jlo in al)
      {
        if(isRoot(jlo))
        {
          log.Debug("Consuming  : "+jlo+" as root");
          setAppend(jlo.Focus, jlo);
            
        }
        else
        {
            oal.Add(jlo);

        }
      }
      return oal;
    }

    /// <summary>
    /// Handles entries that are neither teeth nor roots. The first entry with a new focus code adds
    /// "focus.laterality", and the laterality of each following entry with the same code is
    /// gathered in temp. When the code changes or the list ends, temp is appended, so focus X with
    /// lateralities "1" then "3" becomes "X.13".
    /// </summary>
    private ArrayList consumeSubfaces(ArrayList al, StringBuilder sb)
    {
      ArrayList oal = new ArrayList();
      string temp ="";
      JournalLocationObject last =null;
          
      foreach(JournalLocationObject jlo in al)
      {
        if(isTooth(jlo) || isRoot(jlo)){
          oal.Add(jlo);
          continue;
        }
        log.Debug("Consuming  : "+jlo+" as with subfaces");

        if(last ==null || last.FocusSksCode != jlo.FocusSksCode)
        {
          if(temp !="")
          {
            addLaterrality(temp, last);
            temp="";
          }
          subfaces.Add(jlo.Focus+"."+jlo.Laterality);
          last = jlo;
        }
        else
          temp+=jlo.Laterality;

      }

      if(temp !="")
      {
        addLaterrality(temp, last);
      }
      return oal;
    }

    /// <summary>
    /// An entry is a tooth when it is not a root and its laterality code is null, empty or a tissue
    /// code.
    /// </summary>
    private bool isTooth(JournalLocationObject jlo)
    {
      if(isRoot(jlo))
      {
        log.Debug("isTooth : no [was root]");
        return false;
      }


      if(jlo.LateralitySksCode == null || jlo.LateralitySksCode =="")
      {
        log.Debug("isTooth : yes  [no lat-skscode]");

        return true;
      }
      else
      {
        if(IsTissue(jlo))
        {
          log.Debug("isTooth : yes [lat code was tissue]");
          return true;
        }
      }
      log.Debug("isTooth : no [other reason]");
      return false;
    }

    /// <summary>
    /// An entry is a root when its FocusSksCode is longer than 8 characters and its laterality code
    /// is null, empty or a tissue code; focus code length alone separates roots from teeth.
    /// </summary>
    private bool isRoot(JournalLocationObject jlo)
    {
      if(jlo.FocusSksCode.Length>8)
      {
        if(jlo.LateralitySksCode == null || jlo.LateralitySksCode =="" || IsTissue(jlo))
        {
          log.Debug("isRoot : yes");

          return true;
        }
      }
      log.Debug("IsRoot: no ");
      return false;
    }

    /// <summary>
    /// Callers reach this only with a non-null laterality code; a code with this prefix counts as
    /// tissue.
    /// </summary>
    private bool IsTissue(JournalLocationObject jlo)
    {
      if(jlo.LateralitySksCode.StartsWith("TMTBAA09"))
      {
        log.Debug("isTissue : yes");
        return true;
      }
      log.Debug("isTissue : no");
      return false;

    }
    #region Overrides
    /// <summary>
    /// Two LocationReference objects are equal when their Text matches, regardless of id order or
    /// FDIText. The exact type check excludes subclasses, and any other object falls back to
    /// reference equality.
    /// </summary>
    public override bool Equals(object obj)
    {
      if(obj != null && obj.GetType() == typeof(LocationReference))
      {
        return ((LocationReference) obj).Text == Text;
      }
      else 
        return base.Equals (obj);
  
    }
    public override int GetHashCode()
    {
      return Text.GetHashCode();
    }
    #endregion

    /// <summary>
    /// Tries a tooth-name lookup on Focus first. For focus codes longer than 8 characters it then
    /// scans ids 1 to 312 and returns the first entry whose focus code is a proper prefix and whose
    /// laterality code is the empty string. It returns -1 when nothing matches.
    /// </summary>
    private int LastWholeTooth(JournalLocationObject jlo)
    { 
      int statToothId = JournalHelper.CalcAnatomiIdFromToothName(jlo.Focus);

      if(statToothId!=-1) return statToothId;
      if(jlo.FocusSksCode.Length>8)
      {
        for(int i = 1; i < 313; i++)
        {
          JournalLocationObject cmpjlo = 
          DataManagerFactory.JournalEntryDataManager.Locations[""+i] as JournalLocationObject;

          if(jlo.FocusSksCode.StartsWith(cmpjlo.FocusSksCode))
          {
            if(cmpjlo.FocusSksCode ==jlo.FocusSksCode)
              continue;
            if(cmpjlo.LateralitySksCode =="")
              return cmpjlo.AnatomyId;
          
          }
        }
      }
      return -1;
      
    }
	}
}
