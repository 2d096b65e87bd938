/*
 * Orders InstitutionObjects by ascending SortOrder, and institutions with equal SortOrder by Name.
 * Both arguments are cast, so any other type throws.
 */
namespace PrireRel.General 
{

using System;
using System.Collections;

public class InstitutionComparer : IComparer  {
    public InstitutionComparer() {}   
    public int Compare(Object x, Object y) 
        {
        InstitutionObject a = (InstitutionObject)x;
        InstitutionObject b = (InstitutionObject)y;

        if(a.SortOrder == b.SortOrder)
            {
            return (a.Name).CompareTo(b.Name);
            }
        else
            {
            return a.SortOrder.CompareTo(b.SortOrder);
            }

        }
    }





}
