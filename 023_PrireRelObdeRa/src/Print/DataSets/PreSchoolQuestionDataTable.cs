 /*
  * Builds a printable DataTable for a pre-school questionnaire. The constructor first adds the
  * shared school basic-info columns through FormatHelper.CreateSchoolDataBasicInfoColumns, then
  * the form's own columns. Populate turns one PreSchoolQuestionDataObject into one row:
  * FormatHelper.FillSchoolDataBasicInfo writes the shared part, then each English-named property
  * is mapped onto a Danish-named column. Flag values go through FormatHelper.GetString, while the
  * free-text fields (contact texts, remarks, the child's strengths) are copied unchanged. The
  * create and fill helpers are used as a pair, so the constructor's call has to stay in place for
  * Populate to find its columns.
  */
 using System.Data;
 using PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema;

 namespace PrireRel.ObdeRa.Print.DataSets {
     /// <summary>
     /// Shares the basic-info helper pair with PreSchoolSightHearingDataTable, so a change to those
     /// helpers affects both tables.
     /// </summary>
     public class PreSchoolQuestionDataTable : DataTable {
         /// <summary>
         /// TableName here starts with a capital letter, unlike the other two tables in this
         /// folder. Lookups by name must match it exactly.
         /// </summary>
         public PreSchoolQuestionDataTable() : base("PreSchoolQuestionData") {
             // Runs before the form columns are added, so the shared columns come first in column
             // order. Populate writes by name, so the order does not affect it.
             FormatHelper.CreateSchoolDataBasicInfoColumns(this);

             // The only DateTime column this constructor adds itself; all the others it adds are
             // strings.
             Columns.Add("UndersoegelsesDato", typeof (System.DateTime));
             Columns.Add("TilStedeMor", typeof(string));
             Columns.Add("TilStedeFar", typeof(string));
             Columns.Add("TilStedeAndre", typeof(string));
             Columns.Add("TilStedeBarnAlene", typeof(string));
             Columns.Add("Klasse", typeof(string));
             // Contact before and after is stored as separate Ja and Nej columns plus a free-text
             // HvilkenTekst column, rather than as one yes/no value. Each of the three has its own
             // source property in Populate.
             Columns.Add("SamarbejdeKontaktIndenJa", typeof(string));
             Columns.Add("SamarbejdeKontaktIndenNej", typeof(string));
             Columns.Add("SamarbejdeKontaktIndenHvilkenTekst", typeof(string));
             Columns.Add("SamarbejdeKontaktEfterJa", typeof(string));
             Columns.Add("SamarbejdeKontaktEfterNej", typeof(string));
             Columns.Add("SamarbejdeKontaktEfterHvilkenTekst", typeof(string));
             Columns.Add("SamarbejdeInfoIngenBemaerkninger", typeof (string));
             Columns.Add("SamarbejdeInfoKontaktSamspil", typeof(string));
             Columns.Add("SamarbejdeInfoSkoleparathed", typeof(string));
             Columns.Add("SamarbejdeInfoMotorik", typeof(string));
             Columns.Add("SamarbejdeInfoSprog", typeof(string));
             Columns.Add("SamarbejdeInfoAndet", typeof(string));
             Columns.Add("SamarbejdeInfoBemaerkningerTekst", typeof(string));

             // Questionnaire topics, with one flag column per topic and SpoergeskemaBemaerkninger
             // holding the free-text remark for the group.
             Columns.Add("SpoergeskemaIngenBemaerkninger", typeof(string));
             Columns.Add("SpoergeskemaFamilieforhold", typeof(string));
             Columns.Add("SpoergeskemaVaccinationer", typeof(string));
             Columns.Add("SpoergeskemaKontaktTilAndreFag", typeof(string));
             Columns.Add("SpoergeskemaIndlaeggelser", typeof(string));
             Columns.Add("SpoergeskemaSygdomIFamilien", typeof(string));
             Columns.Add("SpoergeskemaAllergiEksemBarn", typeof(string));
             Columns.Add("SpoergeskemaHoerelse", typeof(string));
             Columns.Add("SpoergeskemaFritidsordning", typeof(string));
             Columns.Add("SpoergeskemaBekymringerOmUdvikling", typeof(string));
             Columns.Add("SpoergeskemaSygomHandicapBarn", typeof(string));
             Columns.Add("SpoergeskemaRygningIHjemmet", typeof(string));
             Columns.Add("SpoergeskemaAllergiForaeldreSoeskende", typeof(string));
             Columns.Add("SpoergeskemaMedicin", typeof(string));
             Columns.Add("SpoergeskemaUfriviligVandladning", typeof(string));
             Columns.Add("SpoergeskemaVaekst", typeof(string));
             Columns.Add("SpoergeskemaSyn", typeof(string));
             Columns.Add("SpoergeskemaAndet", typeof(string));
             Columns.Add("SpoergeskemaBemaerkninger", typeof(string));
             
             // Five statements about the child, each rated through three columns (PasserIkke,
             // PasserDelvist, PasserGodt). A rating is held as three independent values; for
             // example, "partly" on the first statement is carried by ErEnspaenderPasserDelvist,
             // whose source is LonerPartly.
             Columns.Add("ErEnspaenderPasserIkke", typeof(string));
             Columns.Add("ErEnspaenderPasserDelvist", typeof(string));
             Columns.Add("ErEnspaenderPasserGodt", typeof(string));
             Columns.Add("HarMindstEnVenPasserIkke", typeof(string));
             Columns.Add("HarMindstEnVenPasserDelvist", typeof(string));
             Columns.Add("HarMindstEnVenPasserGodt", typeof(string));
             Columns.Add("ErVellidtAfAndreBoernPasserIkke", typeof(string));
             Columns.Add("ErVellidtAfAndreBoernPasserDelvist", typeof(string));
             Columns.Add("ErVellidtAfAndreBoernPasserGodt", typeof(string));
             Columns.Add("BliverMobbetDrilletAfAndreBoernPasserIkke", typeof(string));
             Columns.Add("BliverMobbetDrilletAfAndreBoernPasserDelvist", typeof(string));
             Columns.Add("BliverMobbetDrilletAfAndreBoernPasserGodt", typeof(string));
             Columns.Add("KommerBedreUdAfDetMedVoksnePasserIkke", typeof(string));
             Columns.Add("KommerBedreUdAfDetMedVoksnePasserDelvist", typeof(string));
             Columns.Add("KommerBedreUdAfDetMedVoksnePasserGodt", typeof(string));
             Columns.Add("OpfoelgningHenvist", typeof(string));
             Columns.Add("HvadErBarnetGodTilTekst", typeof(string));

             
         }

         /// <summary>
         /// Null adds nothing. Every non-null call appends a new row and leaves earlier rows in
         /// place.
         /// </summary>
         public void Populate(PreSchoolQuestionDataObject Obj) {
             if (Obj != null)
             {
                 DataRow dataRow = NewRow();
                 // Fills the columns the constructor added through
                 // CreateSchoolDataBasicInfoColumns. The rest of this method touches only the
                 // form's own columns.
                 FormatHelper.FillSchoolDataBasicInfo(Obj, dataRow);

                 // PreSchoolVisitationDate feeds the DateTime column, so it has to be a DateTime
                 // or convertible to one, or the indexer throws.
                 dataRow["UndersoegelsesDato"] = Obj.PreSchoolVisitationDate;
                 dataRow["TilStedeMor"] = FormatHelper.GetString(Obj.MotherPresent);
                 dataRow["TilStedeFar"] = FormatHelper.GetString(Obj.FatherPresent);
                 dataRow["TilStedeAndre"] = FormatHelper.GetString(Obj.OthersPresent);
                 dataRow["TilStedeBarnAlene"] = FormatHelper.GetString(Obj.ChildAlone);
                 // ClassLevel goes through GetString like the flags rather than being copied as it
                 // is.
                 dataRow["Klasse"] = FormatHelper.GetString(Obj.ClassLevel);
                 dataRow["SamarbejdeKontaktIndenJa"] = FormatHelper.GetString(Obj.YesPartnerContactPrior );
                 dataRow["SamarbejdeKontaktIndenNej"] = FormatHelper.GetString(Obj.NoPartnerContactPrior );
                 // Free-text answer copied unchanged, in contrast to the Ja and Nej flags around
                 // it.
                 dataRow["SamarbejdeKontaktIndenHvilkenTekst"] = Obj.WhoPartnerContactPrior ;
                 dataRow["SamarbejdeKontaktEfterJa"] = FormatHelper.GetString(Obj.YesPartnerContactAfter );
                 dataRow["SamarbejdeKontaktEfterNej"] = FormatHelper.GetString(Obj.NoPartnerContactAfter );
                 dataRow["SamarbejdeKontaktEfterHvilkenTekst"] = Obj.WhoPartnerContactAfter ;
                 dataRow["SamarbejdeInfoIngenBemaerkninger"] = FormatHelper.GetString(Obj.PartnerInformationNoComments );
                 dataRow["SamarbejdeInfoKontaktSamspil"] = FormatHelper.GetString(Obj.PartnerInformationInteraction );
                 dataRow["SamarbejdeInfoSkoleparathed"] = FormatHelper.GetString(Obj.PartnerInformationSchoolReadiness );
                 dataRow["SamarbejdeInfoMotorik"] = FormatHelper.GetString(Obj.PartnerInformationMotorFunction );
                 dataRow["SamarbejdeInfoSprog"] = FormatHelper.GetString(Obj.PartnerInformationLanguage );
                 dataRow["SamarbejdeInfoAndet"] = FormatHelper.GetString(Obj.PartnerInformationOther );
                 dataRow["SamarbejdeInfoBemaerkningerTekst"] = Obj.PartnerInformationComments ;

                 dataRow["SpoergeskemaIngenBemaerkninger"] = FormatHelper.GetString(Obj.SurveyControlNoComments);
                 dataRow["SpoergeskemaFamilieforhold"] = FormatHelper.GetString(Obj.SurveyControlFamily );
                 dataRow["SpoergeskemaVaccinationer"] = FormatHelper.GetString(Obj.SurveyControlVaccination );
                 // Property and column names do not translate word for word; for example,
                 // SurveyControlChildDevelopmentObservation fills
                 // SpoergeskemaBekymringerOmUdvikling. Go by this mapping, not by the names, when
                 // tracing a printed field back to its property.
                 dataRow["SpoergeskemaKontaktTilAndreFag"] = FormatHelper.GetString(Obj.SurveyControlContactProfessionalGroup);
                 dataRow["SpoergeskemaIndlaeggelser"] = FormatHelper.GetString(Obj.SurveyControlAdmissions );
                 dataRow["SpoergeskemaSygdomIFamilien"] = FormatHelper.GetString(Obj.SurveyControlFamilyDiseases );
                 dataRow["SpoergeskemaAllergiEksemBarn"] = FormatHelper.GetString(Obj.SurveyControlAllergies );
                 dataRow["SpoergeskemaHoerelse"] = FormatHelper.GetString(Obj.SurveyControlHearing );
                 dataRow["SpoergeskemaFritidsordning"] = FormatHelper.GetString(Obj.SurveyControlRecreationScheme );
                 dataRow["SpoergeskemaBekymringerOmUdvikling"] = FormatHelper.GetString(Obj.SurveyControlChildDevelopmentObservation);
                 dataRow["SpoergeskemaSygomHandicapBarn"] = FormatHelper.GetString(Obj.SurveyControlChildHandicaps );
                 dataRow["SpoergeskemaRygningIHjemmet"] = FormatHelper.GetString(Obj.SurveyControlSmokingInHome );
                 dataRow["SpoergeskemaAllergiForaeldreSoeskende"] = FormatHelper.GetString(Obj.SurveyControlFamilyAllergies);
                 dataRow["SpoergeskemaMedicin"] = FormatHelper.GetString(Obj.SurveyControlMedicine );
                 dataRow["SpoergeskemaUfriviligVandladning"] = FormatHelper.GetString(Obj.SurveyControlIncontinence );
                 dataRow["SpoergeskemaVaekst"] = FormatHelper.GetString(Obj.SurveyControlGrowth );
                 dataRow["SpoergeskemaSyn"] = FormatHelper.GetString(Obj.SurveyControlSight );
                 dataRow["SpoergeskemaAndet"] = FormatHelper.GetString(Obj.SurveyControlOther );
                 dataRow["SpoergeskemaBemaerkninger"] = Obj.SurveyControlComments ;
                 
                 // Each rating triple maps False to PasserIkke, Partly to PasserDelvist and True
                 // to PasserGodt. For example, BulliedTrue fills
                 // BliverMobbetDrilletAfAndreBoernPasserGodt.
                 dataRow["ErEnspaenderPasserIkke"] = FormatHelper.GetString(Obj.LonerFalse );
                 dataRow["ErEnspaenderPasserDelvist"] = FormatHelper.GetString(Obj.LonerPartly);
                 dataRow["ErEnspaenderPasserGodt"] = FormatHelper.GetString(Obj.LonerTrue );
                 dataRow["HarMindstEnVenPasserIkke"] = FormatHelper.GetString(Obj.AtLeastOneFriendFalse );
                 dataRow["HarMindstEnVenPasserDelvist"] = FormatHelper.GetString(Obj.AtLeastOneFriendPartly );
                 dataRow["HarMindstEnVenPasserGodt"] = FormatHelper.GetString(Obj.AtLeastOneFriendTrue );
                 dataRow["ErVellidtAfAndreBoernPasserIkke"] = FormatHelper.GetString(Obj.PopularFalse );
                 dataRow["ErVellidtAfAndreBoernPasserDelvist"] = FormatHelper.GetString(Obj.PopularPartly );
                 dataRow["ErVellidtAfAndreBoernPasserGodt"] = FormatHelper.GetString(Obj.PopularTrue );
                 dataRow["BliverMobbetDrilletAfAndreBoernPasserIkke"] = FormatHelper.GetString(Obj.BulliedFalse );
                 dataRow["BliverMobbetDrilletAfAndreBoernPasserDelvist"] = FormatHelper.GetString(Obj.BulliedPartly );
                 dataRow["BliverMobbetDrilletAfAndreBoernPasserGodt"] = FormatHelper.GetString(Obj.BulliedTrue );
                 dataRow["KommerBedreUdAfDetMedVoksnePasserIkke"] = FormatHelper.GetString(Obj.TurnToGrownUpsFalse );
                 dataRow["KommerBedreUdAfDetMedVoksnePasserDelvist"] = FormatHelper.GetString(Obj.TurnToGrownUpsPartly );
                 dataRow["KommerBedreUdAfDetMedVoksnePasserGodt"] = FormatHelper.GetString(Obj.TurnToGrownUpsTrue );
                 dataRow["OpfoelgningHenvist"] = FormatHelper.GetString(Obj.Referral );
                 // ChildPotential is free text, stored unchanged under HvadErBarnetGodTilTekst.
                 dataRow["HvadErBarnetGodTilTekst"] = Obj.ChildPotential ;

                 // The row becomes part of the table only here, after every column has been
                 // written.
                 Rows.Add(dataRow);
             }
         }
     }
 }
