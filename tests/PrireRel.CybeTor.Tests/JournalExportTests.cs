/*
 * Round-trips a journal transfer object through the export writer and the import's reader.
 * JournalExportThread.Write turns a JournalTransferDataObject into an XmlDocument, and ReadBack
 * hands each child of its root element to AbstractNode.Read, in document order. The test fills one
 * course, one diagnose status, one dentist and two used SKS codes. It expects four nodes back in
 * that same order, with ids as text values and an unset field read as null.
 */
using System.Collections;
using System.Collections.Generic;
using System.Xml;
using NUnit.Framework;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Journal.Transfer.DL;
using PrireRel.CybeTor.Journal.Transfer.DL.DataObjects;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.KontekstTypes;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.SimpleTypes;
using PrireRel.CybeTor.Journal.UI.Transfer.Threads;

namespace PrireRel.CybeTor.Tests
{
    /// <summary>
    /// The journal export writes the GEPJ document that the journal import reads back.
    /// </summary>
    [TestFixture]
    public class JournalExportTests
    {
        /// <summary>
        /// Keeps the document's order, which the test's indexes rely on.
        /// </summary>
        private static List<AbstractNode> ReadBack(XmlDocument doc)
        {
            List<AbstractNode> nodes = new List<AbstractNode>();
            foreach (XmlNode child in doc.DocumentElement)
            {
                // The cast assumes every child of the root is an element; any other kind of node
                // would throw InvalidCastException here.
                nodes.Add(AbstractNode.Read((XmlElement)child));
            }
            return nodes;
        }

        [Test]
        public void ExportedJournalReadsBackAsTheImportReadsIt()
        {
            JournalTransferDataObject jtdo = new JournalTransferDataObject();
            jtdo.ForloebList = new ArrayList { new ForloebDataObject { ForloebID = 7, PatientID = "0101101234" } };
            // Besluttet is left unset on this status, which is why the read-back status expects it
            // to be null.
            jtdo.DiagnoseStatusList = new ArrayList { new DiagnoseStatusDataObject { KontekstID = 3, Art = "TMTABA01", GEpjID = 9, Dokumenteret = "2026-12-14 10:30:00.000", DokumenteretAf = "5", Prioritet = 2 } };
            DentistObject dentist = new DentistObject();
            dentist.DentistId = 5;
            dentist.Name = "Tandlæge";
            dentist.AuthorizationId = "A1";
            dentist.IsActive = true;
            jtdo.DentistList = new ArrayList { dentist };
            jtdo.UsedSKSKodeList = new ArrayList { "TMTABA01", "DK004Q" };

            // The root element is expected to carry the interface name from Constants.
            XmlDocument doc = JournalExportThread.Write(jtdo);
            Assert.AreEqual(Constants.GEPJ_INTERFACE, doc.DocumentElement.Name);
            List<AbstractNode> nodes = ReadBack(doc);
            // One node for each list entry: the course, the status and the dentist, and then the
            // two used codes together as a single string list.
            Assert.AreEqual(4, nodes.Count);

            Forloeb forloeb = (Forloeb)nodes[0];
            Assert.AreEqual("7", forloeb.ID.Vaerdi.Value);
            Assert.AreEqual("0101101234", forloeb.PatientID.Vaerdi.Value);

            Diagnosestatus status = (Diagnosestatus)nodes[1];
            Assert.AreEqual("3", status.ID.Vaerdi.Value);
            Assert.AreEqual("TMTABA01", status.Art.TermID.Value);
            Assert.AreEqual("9", status.GEpjID.Vaerdi.Value);
            // The timestamp text is expected back exactly as it was given, milliseconds included.
            Assert.AreEqual("2026-12-14 10:30:00.000", status.Dokumenteret.DatoTid.ToString());
            Assert.AreEqual("5", status.DokumenteretAf.PersonaleID.Vaerdi.Value);
            Assert.AreEqual(2, status.Prioritet.Value);
            Assert.IsNull(status.Besluttet);

            Behandler behandler = (Behandler)nodes[2];
            Assert.AreEqual("5", behandler.BehandlerID.Vaerdi.Value);
            Assert.AreEqual("A1", behandler.AuthorizationID.Value);
            // The dentist's IsActive true is expected to be written as the number 1.
            Assert.AreEqual(1, behandler.ErAktiv.Value);

            CollectionAssert.AreEqual(new[] { "TMTABA01", "DK004Q" }, ((StringListType)nodes[3]).Value);
        }
    }
}
