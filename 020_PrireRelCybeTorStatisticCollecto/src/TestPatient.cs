/*
 * Provides an IPatient with fixed values. Only EntityId, which returns 1, and PersonCpr, which
 * returns a fixed text, can be read. Every other member throws NotImplementedException, so code
 * given this object may read only those two.
 */
using System;
using PrireRel.Interfaces;

namespace PrireRel.CybeTor.StatisticCollector
{

	internal class TestPatient : IPatient
	{
		#region Implementation of IEntity

		public int EntityId
		{
			get { return 1; }
		}

		#endregion

		#region Implementation of IPerson

		public string PersonFirstName
		{
			// Throws on read, like every member here except EntityId and PersonCpr.
			get { throw new NotImplementedException(); }
		}

		public string PersonLastName
		{
			get { throw new NotImplementedException(); }
		}

		public string PersonFullName
		{
			get { throw new NotImplementedException(); }
		}

		public string PersonAddress
		{
			get { throw new NotImplementedException(); }
		}

		public string PersonCpr
		{
			// Returns the same fixed text on every call, whatever the patient is used for.
			get { return "123456-1234"; }
		}

		public int? PersonZip
		{
			get { throw new NotImplementedException(); }
		}

		public string PersonPrimaryPhone
		{
			get { throw new NotImplementedException(); }
		}

		public string PersonPrimaryEmail
		{
			get { throw new NotImplementedException(); }
		}

		public bool PersonHasNemSMS
		{
			get { throw new NotImplementedException(); }
		}

		public bool PersonHasDigitalPost
		{
			get { throw new NotImplementedException(); }
		}


		#endregion
  
		#region Implementation of IUser

		public int? ClinicId
		{
			get { throw new NotImplementedException(); }
		}

		#endregion

		#region Implementation of IPatient

		public int? HomeCountyCode
		{
			get { throw new NotImplementedException(); }
		}

		public string SchoolClass
		{
			get { throw new NotImplementedException(); }
		}

		public int? SchoolCode
		{
			get { throw new NotImplementedException(); }
		}

		public int? SchoolDistrictCode
		{
			get { throw new NotImplementedException(); }
		}

		public string OrtoStatus
		{
			get { throw new NotImplementedException(); }
		}

		public DateTime? OrtoStatusDate
		{
			get { throw new NotImplementedException(); }
		}

		#endregion

        /// <summary>
        /// Throws on read, so code that branches on the entity type cannot be given this object.
        /// </summary>
        public EntityType EntityType
        {
            get { throw new NotImplementedException(); }
        }

    }
}
