/*
 * Looks up an infant's development schema record that was saved today for a given visit type, and
 * turns a schema's checked findings into one comma-separated text.
 * FindDevelopmentSchemaCreatedToday asks a DevelopmentSchemaBusinessManager for the child's active
 * courses, then for the headers of the first course. It converts each header's data object and
 * returns the first one whose ControlVisitType matches the visit code and whose documented date is
 * today. GenerateStringFromDevelopmentSchema reads a schema object field by field and collects a
 * fixed Danish label for each positive finding.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Framework;
using log4net;
using System.Reflection;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
	public static class DevelopmentSchemaHelper
	{		
		#region Logger
		/// <summary>
		/// Logger named after the declaring class; only the lookup method writes Debug messages to
		/// it.
		/// </summary>
		private static ILog log = LogManager.GetLogger(MethodInfo.GetCurrentMethod().DeclaringType);
		#endregion
		
		//Use this in your visitation screen when becoming visible to look for already saved schema
		public static JournalSchemaDevelopmentSchemaDataObject FindDevelopmentSchemaCreatedToday(int childId, enumVisitationType visitType)
		{
			// A new business manager is built on each call for this child, using the shared
			// journal managers from DataManagerFactory.
			DevelopmentSchemaBusinessManager bm = new DevelopmentSchemaBusinessManager(childId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

			// Only courses[0] is examined below, so headers in any other active course are never
			// searched. With no active course the method returns null.
			JournalSchemaCourseObject[] courses = bm.getActiveCourses();
			if (courses.Length == 0)
				return null;
			// A course with no headers also ends the search with null.
			JournalSchemaDataHeaderObject[] headers = bm.getHeaders(courses[0]);
			if (headers.Length == 0)
				return null;

			//EB001
			string ebType = "";
			// Maps A1, B1, C1 and D1 to the code that a saved record must carry in
			// ControlVisitType. Any other visit type leaves ebType at its initial value.
			switch(visitType)
			{
				case enumVisitationType.A1:
					ebType = "TMSAEB001A";
					break;
				case enumVisitationType.B1:
					ebType = "TMSAEB001B";
					break;
				case enumVisitationType.C1:
					ebType = "TMSAEB001C";
					break;
				case enumVisitationType.D1:
					ebType = "TMSAEB001D";
					break;
			}

			// Headers are scanned in the order the manager returns them, and the first qualifying
			// one wins.
			foreach (JournalSchemaDataHeaderObject header in headers)
			{
				// The cast makes a data object of another type throw
				// InvalidCastException here instead of being skipped.
				JournalSchemaDevelopmentSchemaDataObject journalData = (JournalSchemaDevelopmentSchemaDataObject)bm.getDataObject(header);
				// Records of another visit type are skipped silently; for a matching type the date
				// check below decides.
				if(journalData.ControlVisitType == ebType)
				{
					// The comparison uses only the calendar date on the local clock. For example,
					// a header documented at 09:15 today still matches at 16:00, but one from
					// 23:59 yesterday does not.
					log.Debug("Found a JournalSchemaDevelopmentSchemaDataObject, now checking if it is created today...");
					//Same as today? We assume you cannot create 2 "developmentschemas" of the same type on the same day...
					if(header.DocumentedDate.Date == DateTime.Now.Date)
					{
						log.Debug("It's from today... using it!");
						return journalData;
					}
					else
						log.Debug("Can't use it, not from today.");
				}
			}
			// Reached when no header of the first course has both the matching visit code and
			// today's date.
			log.Debug("Nothing found saved today...");
			return null;
		}

		//This will look through the schema for checked items and list them as a comma separated string
		internal static string GenerateStringFromDevelopmentSchema(JournalSchemaDevelopmentSchemaDataObject jsdsdo)
		{
			// Labels are added in the order of the checks below, which fixes their order in the
			// result.
			List<string> checks = new List<string>();

			// Fields read through IsTrue and nullable bools are treated alike. A label is added
			// only when the finding is true, and null or false adds nothing.
			if (jsdsdo.Suckling.IsTrue)
				checks.Add("Sutte");
			if (jsdsdo.Searching.IsTrue)
				checks.Add("Søge");
			if (jsdsdo.Grasping.IsTrue)
				checks.Add("Gribe (hånd)");
			if (jsdsdo.Walking.IsTrue)
				checks.Add("Gribe (fod)");
			if (jsdsdo.LargeFontanelle.IsTrue)
				checks.Add("Forreste fontanelle");
			// The nested HasValue/Value check adds the label only for a stored true; an unanswered
			// (null) field is skipped.
			if (jsdsdo.BagesteFontanelle.HasValue)
				if (jsdsdo.BagesteFontanelle.Value)
					checks.Add("Bageste fontanelle");
			if (jsdsdo.Symmetric.IsTrue)
				checks.Add("Symmetrisk");
			if (jsdsdo.Kraniefurer.HasValue)
				if (jsdsdo.Kraniefurer.Value)
					checks.Add("Kraniefurer");
			if (jsdsdo.Haematom.HasValue)
				if (jsdsdo.Haematom.Value)
					checks.Add("Hæmatom");
			if (jsdsdo.Clavikelfraktur.HasValue)
				if (jsdsdo.Clavikelfraktur.Value)
					checks.Add("Clavikelfraktur");
			if (jsdsdo.Torticollis.HasValue)
				if (jsdsdo.Torticollis.Value)
					checks.Add("Torticollis");
			if (jsdsdo.Colours.IsTrue)
				checks.Add("Farver");
			if (jsdsdo.Gulsot.HasValue)
				if (jsdsdo.Gulsot.Value)
					checks.Add("Gulsot");
			if (jsdsdo.SkinInDiaperRegion.IsTrue)
				checks.Add("Huden");
			if (jsdsdo.Haemangiom.HasValue)
				if (jsdsdo.Haemangiom.Value)
					checks.Add("Hæmangiom");
			if (jsdsdo.Navel.IsTrue)
				checks.Add("Navle");
			if (jsdsdo.Troeske.HasValue)
				if (jsdsdo.Troeske.Value)
					checks.Add("Trøske");
			if (jsdsdo.Eczema.IsTrue)
				checks.Add("Eksem");
			if (jsdsdo.Tonus.HasValue)
				if (jsdsdo.Tonus.Value)
					checks.Add("Tonus");

			// Motor milestones follow, then hand skills, then contact and senses, then the
			// examined body areas.
			if (jsdsdo.HeadControlWhileSitting.HasValue)
				if (jsdsdo.HeadControlWhileSitting.Value)
					checks.Add("Hovedkontrol i siddende stilling");
			if (jsdsdo.HoldsHeadInMidPosition.IsTrue)
				checks.Add("Holder hovedet i midtstilling");
			if (jsdsdo.RaisesHeadAndShouldersInStomachPosition.IsTrue)
				checks.Add("Løfter hoved og skuldre i maveleje");
			if (jsdsdo.SupportsSelfOnStretchedArmsInStomachPosition.IsTrue)
				checks.Add("Støtter på strakte arme i maveleje");
			if (jsdsdo.RollsFromStomachToBack.IsTrue)
				checks.Add("Triller fra mave til ryg");
			if (jsdsdo.RollsFromBackToStomach.IsTrue)
				checks.Add("Triller fra ryg til mave");
			if (jsdsdo.PullsUpByArmsFromSittingPosition.IsTrue)
				checks.Add("Trækker sig op i armene til siddende");
			if (jsdsdo.MovesThingsBetweenHands.HasValue)
				if (jsdsdo.MovesThingsBetweenHands.Value)
					checks.Add("Flytter ting fra hånd til hånd");
			if (jsdsdo.StandsOnFlatFoot.IsTrue)
				checks.Add("Støtter på flad fod");
			if (jsdsdo.SitSteadilyWithoutSupport.IsTrue)
				checks.Add("Sidder sikkert selv");
			if (jsdsdo.IsPreparingToCrawl.IsTrue)
				checks.Add("Lægger an til at kravle");
			if (jsdsdo.IsPreparingToStandUpWithSupport.IsTrue)
				checks.Add("Lægger an til at rejse sig ved støtte");

			if (jsdsdo.PutsHandInMouth.IsTrue)
				checks.Add("Putter hånden i munden");
			if (jsdsdo.SeesHand.IsTrue)
				checks.Add("Ser hånden");
			if (jsdsdo.Grasps.IsTrue)
				checks.Add("Griber efter ting");
			if (jsdsdo.HoldsOn.IsTrue)
				checks.Add("Holder fast");
			if (jsdsdo.Releases.IsTrue)
				checks.Add("Slipper");
			if (jsdsdo.PincerGrip.IsTrue)
				checks.Add("Pincetgreb");

			if (jsdsdo.EyeContact.IsTrue)
				checks.Add("Øjenkontakt");
			if (jsdsdo.Fixates.IsTrue)
				checks.Add("Fikserer");
			if (jsdsdo.Follows90Degree.IsTrue)
				checks.Add("Følger 90º");
			if (jsdsdo.Follows180Degree.IsTrue)
				checks.Add("Følger 180º");
			if (jsdsdo.Squints.IsTrue)
				checks.Add("Skeler");
			if (jsdsdo.Smiles.IsTrue)
				checks.Add("Smiler");
			if (jsdsdo.Babbles.IsTrue)
				checks.Add("Pludrer");
			if (jsdsdo.BabblesVaried.HasValue)
				if (jsdsdo.BabblesVaried.Value)
					checks.Add("Pludrer varieret");
			if (jsdsdo.TouchIsComfort.IsTrue)
				checks.Add("Berøring = velvære");

			if (jsdsdo.Ears.IsTrue)
				checks.Add("Ører");
			if (jsdsdo.Eyes.IsTrue)
				checks.Add("Øjne");
			if (jsdsdo.OralCavity.IsTrue)
				checks.Add("Mundhule");
			if (jsdsdo.Extremities.IsTrue)
				checks.Add("Ekstremiteter");
			if (jsdsdo.Genitals.IsTrue)
				checks.Add("Genitalier");


			// Hands the collected labels to Helper for joining. For example, with only Suckling
			// and Smiles true, the list is ["Sutte", "Smiler"]; with nothing checked, an empty
			// list is passed.
			return Helper.ListOfStringsToCommaSeparatedString(checks, false, false, false);
		}
	}
}
