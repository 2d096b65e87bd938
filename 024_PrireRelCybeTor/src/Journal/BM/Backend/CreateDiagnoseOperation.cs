using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    //<SET dbName="consent" linkName="3">
    //   <tag1 name="createOperation"/>
    //   <REC dbName="operations">
    //      <F name="gepjId">7</F>
    //      <F name="sksCode">TMTAA27.15</F>
    //      <F name="location">LnV;b;upper;
    //</F>
    //      <F name="documented">2008-04-15 14:19:01</F>
    //      <F name="documentedBy">52861</F>
    //      <F name="Priority">None</F>
    //      <F name="visitDate">2008-04-15</F>
    //      <F name="departmentId">156</F>
    //   </REC>
    //</SET>

    internal class CreateDiagnoseOperation : BaseJournalOperation
    {

        /// <summary>
        /// A sub-diagnosis refers to its parent through assocId. With no parent, assocId keeps its
        /// default of 0.
        /// </summary>
        public CreateDiagnoseOperation(DiagnoseItem diagnose)
        {
            Operation = JournalOperation.createDiagnose;
            GepjId = diagnose.GepjId;
            SKSCode = diagnose.SKSCode;
            // A null Location on the diagnosis would throw here before the operation is built.
            Location = JournalHelper.ConvertJLOToArrayList(diagnose.Location.Locations);
            if (diagnose.ParentDiagnose != null)
            {
                AssocId = diagnose.ParentDiagnose.GepjId;
            }
        }
    }
}
