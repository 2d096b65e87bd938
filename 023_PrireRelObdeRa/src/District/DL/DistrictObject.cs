/*
 * Presents a district as a chair record: Id maps onto ChairId, and LocalAreaId maps onto the base
 * object's ClinicId.
 */
using System;

namespace PrireRel.ObdeRa.District.DL
{
	/// <summary>
	/// Summary description for DistrictObject.
	/// </summary>
	public class DistrictObject : PrireRel.General.ChairObject
	{
		public DistrictObject()
		{
		}

		public Int32 Id
		{
			get{return base.ChairId;} 
			set{base.ChairId = value;}  
		}
		public Int32 LocalAreaId
		{
			get{return base.ClinicId;} 
			set{base.ClinicId = value;}  
		}
	}
}
