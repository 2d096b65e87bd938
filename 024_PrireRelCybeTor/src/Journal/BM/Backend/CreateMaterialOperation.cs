using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.Backend
{
   // <MSG>
   // <getData tag="g1">
   //<SET dbName="consent" linkName="3">
   //   <tag1 name="createOperation"/>
   //   <REC dbName="operations">
   //      <F name="gepjId">56</F>
   //      <F name="sksCode">TMTAA20.12</F>
   //      <F name="drugSize">200</F>
   //      <F name="location">;Sv;15;
   //</F>
   //      <F name="documented">2008-04-16 10:35:28</F>
   //      <F name="documentedBy">52861</F>
   //      <F name="Priority">None</F>
   //      <F name="visitDate">2008-04-16</F>
   //      <F name="departmentId">156</F>
   //   </REC>
   //</SET>
   //</getData>
   //<getData tag="g2">
   //<SET dbName="consent" linkName="3">
   //  <tag1 name="createOperation"/><REC dbName="operations">
   //<F name="gepjId">57</F>
   //<F name="sksCode">TMTAA26.2</F>
   //<F name="drugMeasure">200</F>
   //<F name="drugUnit">g</F>
   //<F name="location">;LnH;15;
   //</F>
   //<F name="documented">2008-04-16 10:35:50</F>
   //<F name="documentedBy">52861</F>
   //<F name="Priority">None</F><F name="visitDate">2008-04-16</F>
   //<F name="departmentId">156</F></REC></SET></getData></MSG>


    internal class CreateMaterialOperation : BaseJournalOperation
    {
        /// <summary>
        /// Materials carry a quantity and unit instead of a parent link, so assocId stays at 0. A
        /// null DrugMeasure is stored as null rather than omitted.
        /// </summary>
        public CreateMaterialOperation(MaterialItem material)
        {
            Operation = JournalOperation.createMaterial;
            GepjId = material.GepjId;
            SKSCode = material.SKSCode;
            Location = JournalHelper.ConvertJLOToArrayList(material.Location.Locations);
            DrugMeasure = material.DrugMeasure;
            DrugUnit = material.DrugUnit;

        }
    }
}
