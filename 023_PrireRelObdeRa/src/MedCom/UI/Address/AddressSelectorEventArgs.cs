/*
 * Defines the argument objects an address selector passes with its events. Four carry the MedCom
 * address objects acted on (add to favorites, remove from favorites, select, open), one carries
 * search criteria and one a filter string. Each constructor only stores what it is given, and
 * every property stays publicly settable.
 */
using System;
using System.Collections.Generic;
using PrireRel.ObdeRa.MedCom.DL;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
    /// <summary>
    /// Unlike the select, open, search and filter arguments, this class and the
    /// remove-from-favorites one derive from no base class.
    /// </summary>
    public class AddToFavoritesEventArgs
    {
        public IEnumerable<MedComAddressObject> MedComAddressObjects { get; set; }

        public AddToFavoritesEventArgs(IEnumerable<MedComAddressObject> medComAddressObjects)
        {
            // Keeps the given sequence itself without copying, so a lazy sequence is enumerated
            // only when a handler reads it.
            MedComAddressObjects = medComAddressObjects;
        }

    }

    public class SelectEventArgs : System.EventArgs
    {
        public IEnumerable<MedComAddressObject> MedComAddressObjects { get; set; }

        public SelectEventArgs(IEnumerable<MedComAddressObject> medComAddressObjects)
        {
            MedComAddressObjects = medComAddressObjects;
        }

    }

    public class OpenEventArgs : System.EventArgs
    {
        public IEnumerable<MedComAddressObject> MedComAddressObjects { get; set; }

        public OpenEventArgs(IEnumerable<MedComAddressObject> medComAddressObjects)
        {
            MedComAddressObjects = medComAddressObjects;
        }
    }

    public class RemoveFromFavoritesEventArgs 
    {
        public IEnumerable<MedComAddressObject> MedComAddressObjects { get; set; }

        public RemoveFromFavoritesEventArgs(IEnumerable<MedComAddressObject> medComAddressObjects)
        {
            MedComAddressObjects = medComAddressObjects;
        }
    }

    public class SearchEventArgs : System.EventArgs
    {
        public string EANId { get; set; }

        public string Id { get; set; }

        public string Code { get; set; }

        public string OrganizationName { get; set; }

        public string DepartmentName { get; set; }

        public string UnitName { get; set; }

        public string Zip { get; set; }

        public SearchEventArgs(string eANId, string Id, string code, string organizationName, string departmentName, string unitName, string zip)
        {
            EANId = eANId;
            // The parameter named Id hides the property, so a bare Id = Id would assign the
            // parameter to itself and leave the property null.
            this.Id = Id;
            Code = code;
            OrganizationName = organizationName;
            DepartmentName = departmentName;
            UnitName = unitName;
            Zip = zip;
        }

    }

    public class FilterEventArgs : System.EventArgs
    {
        public string FilterString { get; set; }
        public FilterEventArgs(string filterString)
        {
            // Stored as given, so a null or empty filter is passed on unchanged.
            FilterString = filterString;
        }
    }
}
