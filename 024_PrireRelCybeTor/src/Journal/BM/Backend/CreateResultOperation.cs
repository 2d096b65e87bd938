using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
    //<SET dbName="consent" linkName="3">
    //   <tag1 name="createOperation"/>
    //   <REC dbName="operations">
    //      <F name="gepjId">66</F>
    //      <F name="sksCode">LA87</F>
    //      <F name="unit">kg</F>
    //      <F name="value">4</F>
    //      <F name="previous">0</F>
    //      <F name="unknown">10</F></REC></SET>

    

    internal class CreateResultOperation : BaseJournalOperation
    {
        /// <summary>
        /// Only the id and code are sent; location, dates and associations are left unset.
        /// </summary>
        public CreateResultOperation(ResultItem result)
        {
            Operation = JournalOperation.createResult;

            GepjId = result.GepjId;
            SKSCode = result.SKSCode;
        }
    }
}
