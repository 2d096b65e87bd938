/*
 * Decides whether one criteria DataObject, fixed at construction, covers another one passed to
 * Superseeds, by comparing them key by key. Plain Items values are compared with equal_values.
 * Keys that carry PropertyAttributes go through the range and "multicompare" helpers. Each helper
 * returns false unless its shape fits, so Superseeds tries them in turn and falls back to an exact
 * attribute match. Every helper resolves property types through origCrit, and Superseeds first
 * checks that both objects share the same type.
 */
using System;
using System.Collections;
using System.Collections.Generic;

using PrireRel.Data.Filters;
using PrireRel.Data.Interfaces;
 
namespace PrireRel.Data
{
	/// <summary>
	/// Comparer to use when using generic criterias on generic dataobjects.
	/// </summary>
	public class GenericCriteriaComparison : ICriteriaComparison
	{
		/// <summary>
		/// The reference criteria. Superseeds measures otherCrit against it, and every helper calls
		/// ResolvePropertyType on it.
		/// </summary>
		private DataObject origCrit;
		
		/// <summary>
		/// Must be declared for the property setter to work on the superseed filter not to throw errors.
		/// </summary>
        internal object DataObject = null;
	
		/// <summary>
		/// crit is stored without a check, so a null crit makes the first Superseeds call throw
		/// when it dereferences origCrit.
		/// </summary>
		public GenericCriteriaComparison(DataObject crit)
		{
			origCrit = crit;
		}		
		
		/// <summary>
		/// Public pass-through to the private equal_values, so the same comparison can be called
		/// from outside the class.
		/// </summary>
		public static bool UT_equal_values(object Source, object Target)
        {
            return equal_values(Source, Target);
        }
        /// <summary>
        /// Null is equal only to null. For ArrayList and List&lt;int&gt; the lists must match as
        /// unordered collections of equal length. Anything else falls back to
        /// Source.Equals(Target).
        /// </summary>
        static private bool equal_values(object Source, object Target)
        {
            if (Source == null && Target != null)
            {
                return false;
            }
            else if (Source != null && Target == null)
            {
                return false;
            }
            else if(Source == null && Target == null)
            {
                //equal, both null
                return true;
            }
            else
            {
                
                // Only the exact runtime type of Source is checked. A subclass of ArrayList takes
                // the Equals branch, and a Target that is not an ArrayList makes the cast throw
                // InvalidCastException.
                if (Source.GetType().Equals(typeof(System.Collections.ArrayList)))
                {
                    ArrayList s = (ArrayList)Source;
                    ArrayList t = (ArrayList)Target;
                    if (s.Count != t.Count)
                    {
                        return false;
                    }
                    // Each source element only needs some equal element in t, checked recursively
                    // so nested lists work too. Order is ignored and duplicates are not counted:
                    // [1,2] equals [2,1], and [1,1] also equals [1,2].
                    for (int i = 0; i <= s.Count - 1; i++)
                    {
                        bool match = false;
                        for (int l = 0; l <= t.Count - 1; l++)
                        {
                            if (equal_values(s[i], t[l]))
                            {
                                match = true;
                                break;

                            }
                        }
                        if (!match)
                        {
                            return false;
                        }
                    }
                }
                else if (Source.GetType().Equals(typeof(List<int>)))
                {
                    List<int> s = (List<int>)Source;
                    List<int> t = (List<int>)Target;
                    if (s.Count != t.Count)
                    {
                        return false;
                    }
                    for (int i = 0; i <= s.Count - 1; i++)
                    {
                        bool match = false;
                        for (int l = 0; l <= t.Count - 1; l++)
                        {
                            if (equal_values(s[i], t[l]))
                            {
                                match = true;
                                break;

                            }
                        }
                        if (!match)
                        {
                            return false;
                        }
                    }
                }               
                else
                {
                    // Uses the Equals of Source's runtime type, so a boxed int 5 and a boxed long
                    // 5 are not equal.
                    if (!Source.Equals(Target))
                    {
                        return false;
                    }
                }
                return true;
            }
        }
		
		/// <summary>
		/// Returns true if the instantiating criteria superseeds otherCrit.
		/// </summary>
		/// <param name="otherCrit">The criteria to compare against.</param>		
		public bool Superseeds(DataObject otherCrit)
		{
			// Types are compared by their full name string, and differing types never superseed.
			if(!otherCrit.GetType().ToString().Equals(origCrit.GetType().ToString()))
			{
				return false;
			}			
			
			if(otherCrit.PropertyAttributes.Count>0)
			{
			}
			if(origCrit.PropertyAttributes.Count>0)
			{
			}
			
			// If origCrit restricts a key that otherCrit leaves open, origCrit is the narrower one
			// and cannot cover it.
			foreach(string key in origCrit.Items.Keys)
			{
				if(!otherCrit.Items.ContainsKey(key))
				{
					//it restricts caching
					return false;
				}
			}
			
			// Keys present only in otherCrit are never examined, so they cannot make the result
			// false.
			foreach(string key in otherCrit.Items.Keys)
			{
				if(origCrit.Items.ContainsKey(key))
				{				
					// Attributes are looked up by the lowercased key, while Items are read with
					// the key as given. Four cases follow, depending on which side has attributes
					// for the key.
					if(!origCrit.PropertyAttributes.ContainsKey(key.ToLower())
					   && !otherCrit.PropertyAttributes.ContainsKey(key.ToLower()))
					{
						// Neither side has attributes, so the two plain values must be equal under
						// equal_values.
						object origValue = origCrit.Items[key];
						object otherValue = otherCrit.Items[key];
						if(!equal_values(origValue, otherValue))
						{
							return false; //reason 1
						}			
					}
					else
					{ 					
						// Only origCrit has attributes. The other side's single value must fall
						// inside origCrit's int range or appear in origCrit's multicompare list.
						if(origCrit.PropertyAttributes.ContainsKey(key.ToLower())
					   && !otherCrit.PropertyAttributes.ContainsKey(key.ToLower()))
						{
							IPropertyAttribute[] origAttrs = origCrit.PropertyAttributes[key.ToLower()];
							object otherValue = otherCrit.Items[key];
							
							if(NumberRangeSuperseedSingle(key, origAttrs, otherValue)){continue;}	
							if(MultivalueSuperseedSingle(key, origCrit.Items[key], origAttrs, otherValue)){continue;}
							return false;													
						}
						else
						{							
							// Only otherCrit has attributes. A restricted value can never be
							// covered by an unrestricted one here, so the result is false.
							if(!origCrit.PropertyAttributes.ContainsKey(key.ToLower())
						   	&& otherCrit.PropertyAttributes.ContainsKey(key.ToLower()))
							{
								return false; //this will fail, as the currently recorded dataset must fulfill criteria, which the current does not necesarily.
							}
							else
							{
								if(origCrit.PropertyAttributes.ContainsKey(key.ToLower())
							   		&& otherCrit.PropertyAttributes.ContainsKey(key.ToLower()))
								{ 
									IPropertyAttribute[] origAttrs = origCrit.PropertyAttributes[key.ToLower()];
									IPropertyAttribute[] otherAttrs = otherCrit.PropertyAttributes[key.ToLower()];
									
									object origValue = origCrit.Items[key];
									object otherValue = otherCrit.Items[key];
																		
									// The order matters only for speed and clarity. Each check
									// returns false unless both attribute arrays have the shape it
									// expects, so at most one of them can succeed.
									if(NumberRangeSuperseedNumberRange(key, origAttrs, otherAttrs)){continue;}									
									if(DateTimeRangeSuperseedDateTimeRange(key, origAttrs, otherAttrs)){continue;}
									if(MultivalueSuperseedMultivalue(key, origValue, origAttrs, otherValue, otherAttrs)){continue;}									
									
									// Exact fallback: same attribute count, every origCrit
									// attribute name found in otherCrit with an equal Value, and
									// equal plain values. With two empty attribute arrays the loop
									// never runs, so the plain values are not compared.
									if(origAttrs.Length!=otherAttrs.Length)
									{
										return false; //incosistent number of attributes, dont bother to check content
									}
									
									foreach(IPropertyAttribute origAttr in origAttrs)
									{
										bool match = false;
										foreach(IPropertyAttribute otherAttr in otherAttrs)
										{
											// Every otherAttr with the same name is checked. If
											// otherCrit repeats a name, all of its copies must
											// carry the same Value.
											if(origAttr.Name.Equals(otherAttr.Name))
											{
												if(!origAttr.Value.Equals(otherAttr.Value))
												{
													return false; //does not lead to cache bust.
												}
												match = true;
											}
											else
											{
												//no match
											}
										}
										if(!match)
										{
											return false; //does not lead to cache bust.
										}
										// The plain values do not depend on the attribute, so this
										// check gives the same result on every pass of the loop.
										if(!equal_values(origValue, otherValue))
										{	
											return false; //reason 2 //does not lead to cache bust.
										}
									}
								}
							}
						}
					}
				}
			}
			// Reached only when every key shared with origCrit passed one of the checks above.
			return true; //if you get here at the end, both which the original and otherCrit superseeds eachother (are equal)
		}
		
		
		/// <summary>
		/// True when the property resolves to DateTime, both sides have exactly two attributes, and
		/// otherCrit's start..end lies inside origCrit's range, with both bounds inclusive.
		/// Example: an original range of 1 Jan to 31 Jan covers 5 Jan to 31 Jan but not 20 Dec to
		/// 10 Jan.
		/// </summary>
		private bool DateTimeRangeSuperseedDateTimeRange(string key, IPropertyAttribute[] orig, IPropertyAttribute[] other)
		{
			if(orig.Length.Equals(2) && other.Length.Equals(2))
			{
				System.Type type = origCrit.ResolvePropertyType(key);
				if(type!=null)
				{
					if(type.Equals(typeof(System.DateTime)))
					{				 
						DateTime? origRangeStart = null;
						DateTime? origRangeEnd = null;
						foreach(IPropertyAttribute origAttr in orig)
						{
							if(origAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START))
							{
								// DateTime.Parse uses the current culture and throws
								// FormatException on text it cannot read, which propagates out of
								// Superseeds.
								origRangeStart = DateTime.Parse(origAttr.Value);
							}
							else if(origAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END))
							{
								origRangeEnd = DateTime.Parse(origAttr.Value);
							}
						}
						
						//other must equal or be within origRange
						DateTime? otherRangeStart = null;
						DateTime? otherRangeEnd = null;
						foreach(IPropertyAttribute otherAttr in other)
						{
							if(otherAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START))
							{
								otherRangeStart = DateTime.Parse(otherAttr.Value);
							}
							else if(otherAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END))
							{
								otherRangeEnd = DateTime.Parse(otherAttr.Value);
							}
						}
						
						// If either side lacks its start or end attribute, for example with two
						// start attributes, the method falls through to false.
						if(origRangeStart.HasValue && 
						   origRangeEnd.HasValue && 
						   otherRangeStart.HasValue && 
						   otherRangeEnd.HasValue)
						{
							if(otherRangeStart.Value.CompareTo(origRangeStart)>=0 && //other start is higher or equal to origstart
							   otherRangeEnd.Value.CompareTo(origRangeEnd)<=0) //other end is lower or equal to origend
							{
								return true;
							}
						}
					}
				}
			}
			return false;
		}
				
		/// <summary>
		/// The int counterpart of the DateTime range check. Example: an original range of 10..20
		/// covers 12..20, but not 5..15 or 15..25.
		/// </summary>
		private bool NumberRangeSuperseedNumberRange(string key, IPropertyAttribute[] orig, IPropertyAttribute[] other)
		{
			if(orig.Length.Equals(2) && other.Length.Equals(2))
			{
				System.Type type = origCrit.ResolvePropertyType(key);
				if(type!=null)
				{
					if(type.Equals(typeof(int)))
					{				 
						int? origRangeStart = null;
						int? origRangeEnd = null;
						foreach(IPropertyAttribute origAttr in orig)
						{
							if(origAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START))
							{
								// int.Parse throws on non-numeric or overflowing attribute text
								// instead of returning false.
								origRangeStart = int.Parse(origAttr.Value);
							}
							else if(origAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END))
							{
								origRangeEnd = int.Parse(origAttr.Value);
							}
						}
						
						//other must equal or be within origRange
						int? otherRangeStart = null;
						int? otherRangeEnd = null;
						foreach(IPropertyAttribute otherAttr in other)
						{
							if(otherAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START))
							{
								otherRangeStart = int.Parse(otherAttr.Value);
							}
							else if(otherAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END))
							{
								otherRangeEnd = int.Parse(otherAttr.Value);
							}
						}
											
						if(origRangeStart.HasValue && 
						   origRangeEnd.HasValue && 
						   otherRangeStart.HasValue && 
						   otherRangeEnd.HasValue)
						{
							if(otherRangeStart.Value.CompareTo(origRangeStart.Value)>=0 && //other start is higher or equal to origstart
							   otherRangeEnd.Value.CompareTo(origRangeEnd.Value)<=0) //other end is lower or equal to origend
							{
								return true;
							}
						}
					}
				}
			}
			return false;
		}
		
		/// <summary>
		/// Tests whether otherCrit's single plain value lies inside origCrit's inclusive int range.
		/// Null and "" are rejected first.
		/// </summary>
		private bool NumberRangeSuperseedSingle(string key, IPropertyAttribute[] orig, object other)
		{
			if(orig.Length.Equals(2) && other != null && !other.Equals(""))
			{
				System.Type type = origCrit.ResolvePropertyType(key);
				if(type!=null)
				{
					if(type.Equals(typeof(int)))
					{				 
						int? origRangeStart = null;
						int? origRangeEnd = null;
						foreach(IPropertyAttribute origAttr in orig)
						{
							if(origAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_START))
							{
								origRangeStart = int.Parse(origAttr.Value);
							}
							else if(origAttr.Name.Equals(SingleFieldRangeBaseFilter.COMPARE_VALUE_RANGE_END))
							{
								origRangeEnd = int.Parse(origAttr.Value);
							}
						}
						
						
												
						if(origRangeStart.HasValue && 
						   origRangeEnd.HasValue)
						{
							int otherParsed;
							// TryParse on the value's string form keeps a non-numeric value from
							// throwing. Example: with range 10..20, "15" gives true, while "25"
							// and "abc" give false.
							if(int.TryParse(other.ToString(), out otherParsed))
							{
								if(origRangeStart.Value<=otherParsed && //other is higher or equal to origstart
								   origRangeEnd.Value>=otherParsed) //other is lower or equal to origend
								{
									return true;
								}
							}
						}
					}
				}
			}
			return false;
		}
		
		/// <summary>
		/// Builds a set for each side from its plain value plus the "$$$"-separated list in its
		/// single attribute, which must be named "multicompare". It returns true when every value
		/// of otherCrit is in origCrit's set. Example: original 3 with "5$$$7" gives {3,5,7}, and
		/// other 5 with "7" gives {5,7}, so the result is true.
		/// </summary>
		private bool MultivalueSuperseedMultivalue(string key, object origValue, IPropertyAttribute[] orig, object otherValue, IPropertyAttribute[] other)
		{
			if(origValue == null)
			{
				return false;
			}
			if(otherValue == null)
			{
				return false;
			}
			
			if(orig.Length.Equals(1) && other.Length.Equals(1))
			{				
				System.Type propertyType = origCrit.ResolvePropertyType(key);
				if(propertyType == null)
				{
					return false;
				}
				
				// Int and string properties are handled, and any other property type gives false.
				// For ints, the plain value and every list item must parse, or int.Parse throws.
				if(propertyType.Equals(typeof(int)))
				{			
					List<int> origValueMultiCompare = new List<int>();
					origValueMultiCompare.Add(int.Parse(origValue.ToString()));
					
					IPropertyAttribute origValueAttrMultiCompare = orig[0];
					if(!origValueAttrMultiCompare.Name.Equals("multicompare"))
					{
						return false;
					}
					// RemoveEmptyEntries drops the empty pieces, so "5$$$$$$7" yields just 5 and
					// 7, and an empty attribute value adds nothing.
					string[] origAttrMultiCompareSplitted = origValueAttrMultiCompare.Value.Split(new string[]{"$$$"}, StringSplitOptions.RemoveEmptyEntries);
					foreach(string origAttrMultiCompareValueItem in origAttrMultiCompareSplitted)
					{
						origValueMultiCompare.Add(int.Parse(origAttrMultiCompareValueItem));
					}
					
					
					List<int> otherValueMultiCompare = new List<int>();
					otherValueMultiCompare.Add(int.Parse(otherValue.ToString()));
					
					IPropertyAttribute otherValueAttrMultiCompare = other[0];
					if(!otherValueAttrMultiCompare.Name.Equals("multicompare"))
					{
						return false;
					}
					string[] otherAttrMultiCompareSplitted = otherValueAttrMultiCompare.Value.Split(new string[]{"$$$"}, StringSplitOptions.RemoveEmptyEntries);
					foreach(string otherAttrMultiCompareValueItem in otherAttrMultiCompareSplitted)
					{
						otherValueMultiCompare.Add(int.Parse(otherAttrMultiCompareValueItem));
					}
					
					
					foreach(int otherValuemulticompareValue in otherValueMultiCompare)
					{
						if(!origValueMultiCompare.Contains(otherValuemulticompareValue))
						{
							return false;
						}
					}
					return true;
				}
				else if(propertyType.Equals(typeof(string)))
				{
					List<string> origValueMultiCompare = new List<string>();
					origValueMultiCompare.Add(origValue.ToString());
					
					IPropertyAttribute origValueAttrMultiCompare = orig[0];
					if(!origValueAttrMultiCompare.Name.Equals("multicompare"))
					{
						return false;
					}
					string[] origAttrMultiCompareSplitted = origValueAttrMultiCompare.Value.Split(new string[]{"$$$"}, StringSplitOptions.RemoveEmptyEntries);
					foreach(string origAttrMultiCompareValueItem in origAttrMultiCompareSplitted)
					{
						origValueMultiCompare.Add(origAttrMultiCompareValueItem);
					}
					
					List<string> otherValueMultiCompare = new List<string>();
					otherValueMultiCompare.Add(otherValue.ToString());
					
					IPropertyAttribute otherValueAttrMultiCompare = other[0];
					if(!otherValueAttrMultiCompare.Name.Equals("multicompare"))
					{
						return false;
					}
					string[] otherAttrMultiCompareSplitted = otherValueAttrMultiCompare.Value.Split(new string[]{"$$$"}, StringSplitOptions.RemoveEmptyEntries);
					foreach(string otherAttrMultiCompareValueItem in otherAttrMultiCompareSplitted)
					{
						otherValueMultiCompare.Add(otherAttrMultiCompareValueItem);
					}
										
					foreach(string otherValuemulticompareValue in otherValueMultiCompare)
					{
						if(!origValueMultiCompare.Contains(otherValuemulticompareValue))
						{
							return false;
						}
					}
					return true;
				}
				else
				{
					return false;
				}
			}
			return false;
		}
		
		/// <summary>
		/// Like MultivalueSuperseedMultivalue, except that otherCrit contributes only its plain
		/// value. Example: original 3 with "5$$$7" accepts 7 but not 4.
		/// </summary>
		private bool MultivalueSuperseedSingle(string key, object origValue, IPropertyAttribute[] orig, object otherValue)
		{
			if(origValue == null)
			{
				return false;
			}
			if(otherValue == null)
			{
				return false;
			}
			
			// Only origCrit's attribute count is checked, because otherCrit has no attributes for
			// this key in the only case that calls this method.
			if(orig.Length.Equals(1))
			{				
				System.Type propertyType = origCrit.ResolvePropertyType(key);
				if(propertyType == null)
				{
					return false;
				}
				if(propertyType.Equals(typeof(int)))
				{			
					List<int> origValueMultiCompare = new List<int>();
					origValueMultiCompare.Add(int.Parse(origValue.ToString()));
					
					IPropertyAttribute origValueAttrMultiCompare = orig[0];
					if(!origValueAttrMultiCompare.Name.Equals("multicompare"))
					{
						return false;
					}
					string[] origAttrMultiCompareSplitted = origValueAttrMultiCompare.Value.Split(new string[]{"$$$"}, StringSplitOptions.RemoveEmptyEntries);
					foreach(string origAttrMultiCompareValueItem in origAttrMultiCompareSplitted)
					{
						origValueMultiCompare.Add(int.Parse(origAttrMultiCompareValueItem));
					}
										
					List<int> otherValueMultiCompare = new List<int>();
					
					otherValueMultiCompare.Add(int.Parse(otherValue.ToString()));
					
					foreach(int otherValuemulticompareValue in otherValueMultiCompare)
					{
						if(!origValueMultiCompare.Contains(otherValuemulticompareValue))
						{
							return false;
						}
					}
					return true;
				}
				else if(propertyType.Equals(typeof(string)))
				{
					List<string> origValueMultiCompare = new List<string>();
					origValueMultiCompare.Add(origValue.ToString());
					
					IPropertyAttribute origValueAttrMultiCompare = orig[0];
					if(!origValueAttrMultiCompare.Name.Equals("multicompare"))
					{
						return false;
					}
					string[] origAttrMultiCompareSplitted = origValueAttrMultiCompare.Value.Split(new string[]{"$$$"}, StringSplitOptions.RemoveEmptyEntries);
					foreach(string origAttrMultiCompareValueItem in origAttrMultiCompareSplitted)
					{
						origValueMultiCompare.Add(origAttrMultiCompareValueItem);
					}
					
					List<string> otherValueMultiCompare = new List<string>();
					otherValueMultiCompare.Add(otherValue.ToString());
					
					foreach(string otherValuemulticompareValue in otherValueMultiCompare)
					{
						if(!origValueMultiCompare.Contains(otherValuemulticompareValue))
						{
							return false;
						}
					}
					return true;
				}
				else
				{
					return false;
				}
			}
			return false;
		}
	}
}
