/*
 * Runs a two-step MedCom address import against the server. Import sends the uploaded data and
 * returns a job object, and CheckState takes that job object to fetch the job's status. Each call
 * builds its XML command, sends it through TMCRequest with a new RequestContext around an empty
 * result object, then clears this manager's cache. The ordinary create, find, update and remove
 * hooks all throw, so this manager handles only these two calls.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.Interfaces;
using PrireRel.Data.ServerInterface;
using static PrireRel.Data.Statics;
using PrireRel.Data.XMLCommands;

namespace PrireRel.ObdeRa.MedCom.DL
{
	public class MedComAddressUploadManager : DataManager
	{
		/// <summary>
		/// Returns the first parsed data object. Because the cast uses as, a parsed object of
		/// another type yields null, not an exception.
		/// </summary>
		public MedcomAddressImportCommandOutputDataObject Import(MedComAddressUploadDataObject dataObj)
		{
			var medComAddressUploadCommand =
				this.GetMedComAddressUploadCommand().Build(dataObj);

            var dataObject = new MedcomAddressImportCommandOutputDataObject();

            var transaction =
				new PrireRel.Data.ServerInterface.RequestContext(dataObject, true);
			var parser = TMCRequest.DoRequest(medComAddressUploadCommand, transaction);

			this.ClearCache();

            return parser.DataObjects[0] as MedcomAddressImportCommandOutputDataObject;
        }

		/// <summary>
		/// Needs the output of Import, whose job id identifies the job to query. The result is cast
		/// with as, just as in Import.
		/// </summary>
		public MedcomAddressImportStatusDataObject CheckState(
            MedcomAddressImportCommandOutputDataObject dataObject)
        {
            var createMedComAddressCommand =
                this.GetMedComAddressCheckStateCommand().Build(dataObject);

            var statusDataObject = new MedcomAddressImportStatusDataObject();
            var transaction =
                new PrireRel.Data.ServerInterface.RequestContext(statusDataObject, true);
            var parser = TMCRequest.DoRequest(createMedComAddressCommand, transaction);

            this.ClearCache();

            return parser.DataObjects[0] as MedcomAddressImportStatusDataObject;
        }

		/// <summary>
		/// Each standard hook throws NotSupportedException, so any base-class path that needs one
		/// fails at once.
		/// </summary>
		protected override CreateCommand GetCreateCommand()
		{
			throw new NotSupportedException();
		}

		protected override FindCommand GetFindCommand()
		{
			throw new NotSupportedException();
		}

		protected override RemoveCommand GetRemoveCommand()
		{
			throw new NotSupportedException();
		}

		protected override UpdateCommand GetUpdateCommand()
		{
			throw new NotSupportedException();
		}

		protected override DataObject GetNewCriteriaDataObject()
		{
			throw new NotSupportedException();
		}

		protected override DataObject GetNewDataObject()
		{
			throw new NotSupportedException();
		}

		protected MedComAddressUploadCommand GetMedComAddressUploadCommand()
		{
			return new MedComAddressUploadCommand();
		}

		protected MedComAddressCheckStateCommand GetMedComAddressCheckStateCommand()
		{
			return new MedComAddressCheckStateCommand();
		}
	}
}
