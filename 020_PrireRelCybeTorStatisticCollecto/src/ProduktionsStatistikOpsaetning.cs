/*
 * Reads the production-statistics XML configuration with a forward-only XmlTextReader and turns it
 * into a list of filterStructure definitions. One current filter, f, is created when a filter
 * element starts (journalContains, PatientIsAtLeast, InterventionOnDiagnose and the others). Child
 * elements such as skscode, material, intervention, diagnose and weight then fill its arrays and
 * weight table. The filter is added to the list only when its own end element is reached and four
 * loaded flags show that the children it needs were seen. Attribute values pick the counter type
 * from a lowercase lookup table, and for face and tooth counters they also set the primaer and
 * permanent flags through two helper methods. Most problems are logged or written to the console
 * and parsing goes on, and with verifyOnly set a console appender makes those messages visible.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using log4net;
using System.Data.SqlClient;
using PrireRel.CybeTor;
using log4net.Appender;
using log4net.Layout;
using log4net.Core;
using log4net.Config;
using log4net.Repository.Hierarchy;


namespace PrireRel.CybeTor.StatisticCollector
{
    class ProduktionsStatistikOpsaetning
    {
        /// <summary>
        /// Receives every error and info message written during parsing; supplied by the caller and
        /// never replaced.
        /// </summary>
        private ILog log;
        
        public ProduktionsStatistikOpsaetning(ILog logger)
        { 
            log = logger;
        }


        /// <summary>
        /// Returns only the filters that reached their closing tag with all required children. The
        /// reader is consumed to the end of the document but not closed here, so the caller keeps
        /// ownership of it. A bad definition is logged and skipped, and parsing continues with the
        /// next one.
        /// </summary>
        public List<filterStructure> parse(XmlTextReader reader, bool verifyOnly)
        {
            List<filterStructure> filterList = new List<filterStructure>(40);

            // Keys are stored lowercase and the counter attribute is lowercased before lookup, so
            // "SimpleCounter", "simplecounter" and "SIMPLECOUNTER" all map to the same type. A
            // value not in this table makes the indexer throw KeyNotFoundException, which parse
            // does not catch. The capacity of 5 is only an initial size; the dictionary grows to
            // hold all seven entries.
            Dictionary<String, CounterType> counterList = new Dictionary<string, CounterType>(5);
            counterList.Add("SimpleCounter".ToLower(), CounterType.SimpleCounter);
            counterList.Add("ConstantCounter".ToLower(), CounterType.ConstantCounter);
            counterList.Add("ConstantCounterMaxOneEachDay".ToLower(), CounterType.ConstantCounterMaxOneEachDay);
            counterList.Add("DistinctFacesCounter".ToLower(), CounterType.DistinctFacesCounter);
            counterList.Add("DistinctToothCounter".ToLower(), CounterType.DistinctToothCounter);
            counterList.Add("ByPatientWeighted".ToLower(), CounterType.ByPatientWeighted);
            counterList.Add("ConstantCounterMaxOneEachDayToothCounter".ToLower(), CounterType.ConstantCounterMaxOneEachDayToothCounter);
            // tilføj statistik typer her


            

            filterStructure f = new filterStructure();

            //
            // Rimelig snusk koden herunder med basic configurator creator men det er det eneste distribuerbare sted den skal finde konfigurationen
            //

            bool skscodeLoaded = false;
            // Together with skscodeLoaded, these flags record which required child lists the
            // current filter has received. Each filter start element clears the flags that its
            // end-element check later reads, and that check uses them to decide whether f goes
            // into the list.
            bool materialeLoaded = false;
            bool interventionLoaded = false;
            bool diagnoseLoaded = false;

            // The appender is built in both modes but is attached to log4net through
            // BasicConfigurator only when verifyOnly is true. A verification run therefore prints
            // Info-and-above messages to the console with date and level.
            ConsoleAppender ca = new ConsoleAppender();
            ca.Layout = new PatternLayout("%date %-5level %message%newline");
            ca.Threshold = Level.Info;
            ca.ActivateOptions();
            if (verifyOnly)
                BasicConfigurator.Configure(ca);
            
            //
            // Denne snus ender her.
            //

            bool skipRead = false;
            // skipRead lets the loop handle the node the reader already sits on without calling
            // Read, which would move past it. Example: in <journalContains name="x"
            // counter="SimpleCounter"><skscode>A,B</skscode></journalContains>, reading the
            // skscode content leaves the reader on </journalContains>. The Element branch then
            // sets skipRead, so that end element is processed and the filter added instead of
            // being passed over by the next Read.
            while (skipRead || reader.Read())
            {
                // Cleared at once so a node is reprocessed at most one extra time before Read is
                // called again.
                skipRead = false;
                switch (reader.NodeType)
                {
                    case XmlNodeType.Element:
                        
                        // The checks below are separate ifs, not else-ifs, and each tests
                        // reader.Name anew. After a child's content is read and the reader has
                        // moved on, a later check in this block tests the node the reader now sits
                        // on.
                        if (reader.IsStartElement() == true)
                        {
                            //
                            // Looking at journal and look of skscode
                            //
                            
                            if (reader.Name.Equals("journalContains", StringComparison.OrdinalIgnoreCase))
                            {
                                // Starting a filter replaces f and clears only skscodeLoaded, the
                                // one flag this filter type checks at its end tag. Age 999 is the
                                // default; only PatientIsAtLeast reads an age attribute.
                                skscodeLoaded = false;
                                f = new filterStructure();
                                f.filter = FilterType.JournalContains;
                                f.permanent = false;
                                f.primary = false;
                                f.age = 999;
                                if (reader.GetAttribute("name") != null)
                                {
                                    f.name = reader.GetAttribute("name").Trim();
                                }
                                else
                                {
                                    log.Error("En statistisk definition mangler navn!");
                                }
                                // Without a counter attribute, f.counter keeps its default from
                                // filterStructure, and the definition is still added if its
                                // children are complete, because the end check ignores the
                                // counter.
                                if (reader.GetAttribute("counter") != null)
                                {
                                    f.counter = counterList[reader.GetAttribute("counter").ToLower()];
                                }
                                else
                                {
                                    log.Error("Statistik definition : " + f.name);
                                    log.Error("manger counter.");
                                }
                                // primaer and permanent are read only for face and tooth counters.
                                // For every other counter they stay false even if the attributes
                                // are present.
                                if (f.counter == CounterType.DistinctFacesCounter || f.counter == CounterType.DistinctToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                                if (f.counter == CounterType.ConstantCounterMaxOneEachDayToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                            }
                            //
                            // Looking at journal finds skscodes and materials that was registered on a intervention
                            //
                            
                            if (reader.Name.Equals("JournalContainsAndMaterialOnIntervention", StringComparison.CurrentCultureIgnoreCase))
                            {
                                // This filter needs skscode, material and intervention children,
                                // so all three flags are cleared. Its name is matched with
                                // current-culture comparison instead of ordinal.
                                skscodeLoaded = false;
                                materialeLoaded = false;
                                interventionLoaded = false;
                                f = new filterStructure();
                                f.filter = FilterType.JournalContainsAndMaterialOnIntervention;
                                f.permanent = false;
                                f.primary = false;
                                f.age = 999;
                                if (reader.GetAttribute("name") != null)
                                {
                                    f.name = reader.GetAttribute("name").Trim();
                                }
                                else
                                {
                                    log.Error("En statistisk definition mangler navn!");
                                }
                                if (reader.GetAttribute("counter") != null)
                                {
                                    f.counter = counterList[reader.GetAttribute("counter").ToLower()];
                                }
                                else
                                {
                                    log.Error("Statistik definition : " + f.name);
                                    log.Error("manger counter.");
                                }
                                if (f.counter == CounterType.DistinctFacesCounter || f.counter == CounterType.DistinctToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                                if (f.counter == CounterType.ConstantCounterMaxOneEachDayToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                            }

                            //
                            // Looking at journal and look of skscode - only pick those with startsatus to be the first containing the skscodeLoaded
                            //
                            if (reader.Name.Equals("JournalContainsStartetFirstStatus", StringComparison.OrdinalIgnoreCase))
                            {
                                // Set up the same way as journalContains, except that a missing
                                // name or counter is written with Console.WriteLine. Those
                                // messages bypass log4net and its appenders.
                                skscodeLoaded = false;
                                f = new filterStructure();
                                f.filter = FilterType.JournalContainsStartetFirstStatus;
                                f.permanent = false;
                                f.primary = false;
                                f.age = 999;
                                if (reader.GetAttribute("name") != null)
                                {
                                    f.name = reader.GetAttribute("name").Trim();
                                }
                                else
                                {
                                    Console.WriteLine("En statistisk definition mangler navn!");
                                }
                                if (reader.GetAttribute("counter") != null)
                                {
                                    f.counter = counterList[reader.GetAttribute("counter").ToLower()];
                                }
                                else
                                {
                                    Console.WriteLine("En statistisk definition mangler counter!");
                                }
                                if (f.counter == CounterType.DistinctFacesCounter || f.counter == CounterType.DistinctToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                                if (f.counter == CounterType.ConstantCounterMaxOneEachDayToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                            }

                            if (reader.Name.Equals("MaterialOnIntervention", StringComparison.OrdinalIgnoreCase))
                            {
                                // Clears only the material and intervention flags; skscodeLoaded
                                // is left as it is because this filter's end check does not use
                                // it.
                                materialeLoaded = false;
                                interventionLoaded = false;
                                f = new filterStructure();
                                f.filter = FilterType.MaterialOnIntervention;
                                f.permanent = false;
                                f.primary = false;
                                f.age = 999;
                                if (reader.GetAttribute("name") != null)
                                {
                                    f.name = reader.GetAttribute("name").Trim();
                                }
                                else
                                {
                                    Console.WriteLine("En statistisk definition mangler navn!");
                                }
                                if (reader.GetAttribute("counter") != null)
                                {
                                    f.counter = counterList[reader.GetAttribute("counter").ToLower()];
                                }
                                else
                                {
                                    Console.WriteLine("En statistisk definition mangler counter!");
                                }
                                if (f.counter == CounterType.DistinctFacesCounter || f.counter == CounterType.DistinctToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                                if (f.counter == CounterType.ConstantCounterMaxOneEachDayToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                            }

                            //
                            // Calculating age filters
                            //
                            if (reader.Name.Equals("PatientIsAtLeast", StringComparison.OrdinalIgnoreCase))
                            {
                                // Like journalContains, this filter requires a skscode child; it
                                // also reads an integer age attribute.
                                skscodeLoaded = false;
                                f = new filterStructure();
                                f.filter = FilterType.PatientIsAtLeast;
                                f.permanent = false;
                                f.primary = false;
                                f.age = 999;
                                if (reader.GetAttribute("name") != null)
                                {
                                    f.name = reader.GetAttribute("name").Trim();
                                }
                                else
                                {
                                    log.Error("En statistisk definition mangler navn!");
                                }
                                if (reader.GetAttribute("age") != null)
                                {
                                    try
                                    {
                                        // A non-integer age such as "12.5" or "abc" is logged and
                                        // f.age stays 999. A missing age attribute is also logged
                                        // and leaves 999.
                                        f.age = int.Parse(reader.GetAttribute("age").Trim());
                                    }
                                    catch (Exception ex)
                                    {
                                        log.Error("Statistik definition : " + f.name);
                                        log.Error("Fejl ved konvertering af alder (heltal forventet).");
                                        log.Error(ex.ToString());
                                    }
                                }
                                else
                                {
                                    log.Error("Statistik definition : " + f.name);
                                    log.Error("Mangler alder.");
                                }
                                if (reader.GetAttribute("counter") != null)
                                {
                                    f.counter = counterList[reader.GetAttribute("counter").ToLower()];
                                }
                                else
                                {
                                    log.Error("Statistik definition : " + f.name);
                                    log.Error("Mangler counter definition.");
                                }
                                if (f.counter == CounterType.DistinctFacesCounter || f.counter == CounterType.DistinctToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                                if (f.counter == CounterType.ConstantCounterMaxOneEachDayToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                            }
                            

                            //
                            // Looking at any where there was registered an intervention to a diagnose
                            //
                            if (reader.Name.Equals("InterventionOnDiagnose", StringComparison.OrdinalIgnoreCase))
                            {
                                // Requires intervention and diagnose children. A missing name or
                                // counter is written to the console, as in the other Console
                                // branches.
                                diagnoseLoaded = false;
                                interventionLoaded = false;
                                f = new filterStructure();
                                f.filter = FilterType.InterventionOnDiagnose;
                                f.permanent = false;
                                f.primary = false;
                                f.age = 999;
                                if (reader.GetAttribute("name") != null)
                                {
                                    f.name = reader.GetAttribute("name").Trim();
                                }
                                else
                                {
                                    Console.WriteLine("En statistisk definition mangler navn!");
                                }
                                if (reader.GetAttribute("counter") != null)
                                {
                                    f.counter = counterList[reader.GetAttribute("counter").ToLower()];
                                }
                                else
                                {
                                    Console.WriteLine("En statistisk definition mangler counter!");
                                }
                                if (f.counter == CounterType.DistinctFacesCounter || f.counter == CounterType.DistinctToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                                if (f.counter == CounterType.ConstantCounterMaxOneEachDayToothCounter)
                                {
                                    f.primary = primaerValue(reader);
                                    f.permanent = permanentValue(reader);
                                }
                            }

                            //
                            // Here are all skscodes in the filter
                            //
                            if (reader.Name.Equals("skscode", StringComparison.OrdinalIgnoreCase))
                            {
                                // ReadElementContentAsString returns the text and moves the reader
                                // past </skscode>. The comma split keeps spaces and empty entries,
                                // so "A, B," gives "A", " B" and "". A second skscode child
                                // replaces the first array rather than adding to it.
                                String tmp = reader.ReadElementContentAsString();
                                f.skscodes = tmp.Split(',');
                                skscodeLoaded = true;
                            }

                            // Material, intervention and diagnose follow the skscode pattern: the
                            // comma-separated text replaces the matching array on f and marks that
                            // requirement met.
                            if (reader.Name.Equals("material", StringComparison.OrdinalIgnoreCase))
                            {
                                String tmp = reader.ReadElementContentAsString();
                                f.materials = tmp.Split(',');
                                materialeLoaded = true;
                            }

                            if (reader.Name.Equals("intervention", StringComparison.OrdinalIgnoreCase))
                            {
                                String tmp = reader.ReadElementContentAsString();
                                f.interventions = tmp.Split(',');
                                interventionLoaded = true;
                            }
                            if (reader.Name.Equals("diagnose", StringComparison.OrdinalIgnoreCase))
                            {
                                String tmp = reader.ReadElementContentAsString();
                                f.diagnoses = tmp.Split(',');
                                diagnoseLoaded = true;
                            }                            

                            // Each weight element adds one skscode-to-weight entry to
                            // f.weightTable, which is created on first use with case-insensitive
                            // keys. Creating the table also sets skscodeLoaded, so a filter that
                            // has weights but no skscode element still passes the skscode check at
                            // its end tag.
                            if (reader.Name.Equals("weight", StringComparison.OrdinalIgnoreCase))
                            {
                                int weight = 0;
                                if (f.weightTable == null)
                                {
                                    f.weightTable = new Dictionary<String, int>(StringComparer.OrdinalIgnoreCase);
                                    skscodeLoaded = true;
                                }
                                try
                                {
                                    // A missing or non-numeric weight attribute is caught and
                                    // logged, and the entry is still added with weight 0.
                                    weight = int.Parse(reader.GetAttribute("weight").Trim());
                                }
                                catch (Exception e)
                                {
                                    log.Error("Fejl ved indlæsning af vægte : " + e.ToString());
                                }
                                
                                // Dictionary.Add throws ArgumentException for a skscode already
                                // present, compared ignoring case, so "ab" and "AB" cannot both be
                                // added to one filter. A missing skscode attribute also throws
                                // here, and neither exception is caught.
                                f.weightTable.Add(reader.GetAttribute("skscode").Trim(), weight);
                            }
                            
                            
                        }
                        // True only when a child's content was just read and the reader now sits
                        // on an end element; an element that was not read still reports Element.
                        skipRead = reader.NodeType == XmlNodeType.EndElement;
                        break;
                    // A filter is added only here, at its own closing tag, and only when the flags
                    // show its required children were read; otherwise it is logged and dropped. A
                    // self-closing filter element produces no EndElement node, so it is never
                    // added.
                    case XmlNodeType.EndElement:
                        if (reader.Name.Equals("journalContains", StringComparison.OrdinalIgnoreCase))
                        {
                            if (skscodeLoaded)
                            {
                                filterList.Add(f);
                            }
                            else
                            {
                                log.Error("Statistik definition : " + f.name);
                                log.Error("Mangler sksCode");
                            }
                        }
                        if (reader.Name.Equals("JournalContainsAndMaterialOnIntervention", StringComparison.OrdinalIgnoreCase))
                        {
                            if (skscodeLoaded && materialeLoaded && interventionLoaded)
                            {
                                filterList.Add(f);
                            }
                            else
                            {
                                log.Error("Statistik definition : " + f.name);
                                log.Error("Mangler enten sksCode, material eller intervention.");
                            }
                        }

                        if (reader.Name.Equals("PatientIsAtLeast", StringComparison.OrdinalIgnoreCase))
                        {
                            if (skscodeLoaded)
                            {
                                filterList.Add(f);
                            }
                            else
                            {
                                log.Error("Statistik definition : " + f.name);
                                log.Error("Mangler sksCode");
                            }
                        }


                        if (reader.Name.Equals("MaterialOnIntervention", StringComparison.OrdinalIgnoreCase))
                        {
                            
                            if (materialeLoaded && interventionLoaded)
                            {
                                filterList.Add(f);
                            }
                            else
                            {
                                log.Error("Statistik definition : " + f.name);
                                log.Error("Mangler material eller intervention");
                            }
                        }

                        if (reader.Name.Equals("InterventionOnDiagnose", StringComparison.OrdinalIgnoreCase))
                        {

                            if (interventionLoaded && diagnoseLoaded)
                            {
                                filterList.Add(f);
                            }
                            else
                            {
                                log.Error("Statistik definition : " + f.name);
                                log.Error("Mangler diagnose eller intervention");
                            }
                        }

                        if (reader.Name.Equals("JournalContainsStartetFirstStatus", StringComparison.OrdinalIgnoreCase))
                        {
                            if (skscodeLoaded)
                            {
                                filterList.Add(f);
                            }
                            else
                            {
                                log.Error("Statistik definition : " + f.name);
                                log.Error("Mangler skscode.");
                            }
                        }
                        break;
                    // Text and comments are ignored. Node types with no case, such as whitespace
                    // or the XML declaration, fall through the switch the same way.
                    case XmlNodeType.Text:
                        break;
                    case XmlNodeType.Comment:
                        break;
                }


            }

            // Reports how many filters were accepted and the name of each; in a verifyOnly run
            // this is what appears on the console.
            log.Info("Indlæst produktions statistik konfigurationer : " + filterList.Count + " (antal) fra konfigurationsfil.");
            foreach (filterStructure f1 in filterList)
                log.Info("Indlæst statistik : " + f1.name + " filter.");
            Logger logger = new RootLogger(Level.Info);
            if (verifyOnly)
                logger.RemoveAppender(ca);
            

            return filterList;
        }

        /// <summary>
        /// Returns true only when the permanent attribute equals "ja" ignoring case; a missing
        /// attribute or any other value, such as "nej" or "yes", gives false. The reader must still
        /// be on the filter's start element, because GetAttribute reads the current element.
        /// </summary>
        private bool permanentValue(XmlTextReader reader)
        {
            bool tmpPermanent = false;
            if (reader.GetAttribute("permanent") != null)
            {
                if (reader.GetAttribute("permanent").ToLower().Equals("ja", StringComparison.OrdinalIgnoreCase))
                {
                    tmpPermanent = true;
                }
                else
                {
                    tmpPermanent = false;
                }
            }
            return tmpPermanent;
        }

        /// <summary>
        /// Same rule as permanentValue, applied to the primaer attribute: "Ja" gives true, and any
        /// other value or no attribute gives false.
        /// </summary>
        private bool primaerValue(XmlTextReader reader)
        {
            bool tmpPrimaer = false;
            if (reader.GetAttribute("primaer") != null)
            {
                if (reader.GetAttribute("primaer").ToLower().Equals("ja", StringComparison.OrdinalIgnoreCase))
                {
                    tmpPrimaer = true;
                }
                else
                {
                    tmpPrimaer = false;
                }
            }
            return tmpPrimaer;
        }
    }
}
