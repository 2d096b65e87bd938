/*
 * Turns question-schema XML into DQObject questions with their DQAnswer controls and Group
 * headers, and turns those objects back into XML. GetAllObjects(Stream) reads the input against an
 * XSD embedded in the assembly and keeps the result in the doc field. The private GetAllObjects
 * then walks the question, ctl and property tables built from doc. GetAllGroups() reads that same
 * doc, so it needs an earlier GetAllObjects call. GenerateXML and ExportXML go the other way by
 * concatenating each object's ToXML output.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml;
using System.Data;
using System.Reflection;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Backend;

namespace PrireRel.CybeTor.DynamicSchema.BM
{
    public class Answer
    {
        public string SKSCode;
        public string Key;
        public object Value;
    }

    public class DQGenerator
    {
        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Appended to the executing assembly's name to form the manifest resource name of the
        /// schema that GetAllObjects(Stream) loads.
        /// </summary>
        private const string XSD_DQ = ".DynamicSchema.BM.XSD.dq.xsd";
        /// <summary>
        /// Set by GetAllObjects(Stream) and reused by the parameterless GetAllGroups, so groups
        /// always reflect the last document loaded.
        /// </summary>
        private XmlDocument doc;

        public DQGenerator(bool bDesignMode)
        {
            this.IsDesignMode = bDesignMode;
        }

        /// <summary>
        /// Builds a map keyed by the groupid text. For example, a row with groupid "3", label
        /// "General" and no sort order gives key "3" → Group {GroupId 3, Text "General", SortOrder
        /// 0}. A later row with the same groupid replaces the earlier one, and a document with no
        /// group elements yields an empty map.
        /// </summary>
        private Dictionary<string, Group> GetAllGroups(XmlDocument doc)
        {
            Dictionary<string, Group> groups = new Dictionary<string, Group>();

            XmlNodeReader nodeReader = new XmlNodeReader(doc);
            DataSet ds = new DataSet();
            ds.ReadXml(nodeReader);
            DataTable questions = ds.Tables["group"];

            if (questions != null)
            {
                for (int i = 0; i < questions.Rows.Count; i++)
                {
                    string groupid = (string)questions.Rows[i]["groupid"];
                    string label = (string)questions.Rows[i]["label"];

                    short sOrder = 0;
                    if (!(questions.Rows[i]["SortOrder"] is DBNull))
                    {
                        sOrder = short.Parse(questions.Rows[i]["sortOrder"].ToString());
                    }

                    Group oGroup = new Group();
                    // A non-numeric groupid makes int.Parse throw, so no map is returned.
                    oGroup.GroupId = int.Parse(groupid);
                    oGroup.Text = label;
                    oGroup.SortOrder = sOrder;

                    groups[groupid] = oGroup;
                }
            }
            return groups;
        }

        public bool IsDesignMode { get; set; }

        /// <summary>
        /// Reads all the dynamic schema objects from the loaded schema document
        /// </summary>
        private List<DQObject> GetAllObjects()
        {
            // Any exception in the loop is logged and swallowed, so the caller gets the questions
            // completed before the failure instead of an error.
            var alQuestions = new List<DQObject>();
            try
            {
                DataSet ds = new DataSet();
                XmlNodeReader nodeReader = new XmlNodeReader(doc);
                ds.ReadXml(nodeReader);

                DataTable questions = ds.Tables["question"];

                DataTable ctls = ds.Tables["ctl"];
                DataTable properties = ds.Tables["property"];


                for (int i = 0; i < questions.Rows.Count; i++)
                {
                    var dqObj = new DQObject();

                    dqObj.IsDesignMode = this.IsDesignMode;

                    int question_id = (int)questions.Rows[i]["question_id"];

                    ReadQuestionHeader(questions, i, dqObj);

                    // Each ctl row whose question_id matches becomes one answer of this question,
                    // in the order Select returns them.
                    DataRow[] _ctls = ctls.Select("question_id =" + question_id);

                    foreach (DataRow ctl in _ctls)
                    {
                        AddAnswerControl(ctl, dqObj, properties);
                    }


                    alQuestions.Add(dqObj);


                }
            }
            catch (Exception error)
            {
                log.Error("Error: " + error.Message + "\n" + "Stacktrace: " + error.StackTrace);
            }


            return alQuestions;
        }

        /// <summary>
        /// Builds one DQAnswer from a ctl row. An ansprop or validators cell that is not a string,
        /// such as DBNull, becomes an empty string. SKSCode starts as the control value. Properties
        /// must be loaded before the fallback check: when the value is empty, an "SKSCode" entry in
        /// the control's properties supplies the code, and a missing entry leaves the code empty
        /// because Hashtable returns null for unknown keys.
        /// </summary>
        private static void AddAnswerControl(DataRow ctlrow, DQObject dq, DataTable dtProperties)
        {
            int ctl_id = (int)ctlrow["ctl_id"];
            string type = (string)ctlrow["type"];
            string value = (string)ctlrow["value"];
            string ansprop = "";
            if (ctlrow["ansprop"] is string)
            {
                ansprop = (string)ctlrow["ansprop"];
            }

            string validators = "";
            if (ctlrow["validators"] is string)
            {
                validators = (string)ctlrow["validators"];
            }

            var ans = dq.AddAnswer();
            ans.AnswerControlType = type;
            ans.AnswerValue = value;
            ans.AnswerProperty = ansprop;
            ans.SKSCode = ans.AnswerValue;
            ans.validators = validators;
            AddProperties(dtProperties, ctl_id, ans);
            if (ans.SKSCode == null || ans.SKSCode.Length == 0)
            {
                if (ans.AnswerControlProperties["SKSCode"] != null)
                {
                    ans.SKSCode = (string)ans.AnswerControlProperties["SKSCode"];
                }
            }
        }

        private static void AddProperties(DataTable dtProperties, int ctl_id,
                                          DQAnswer ans)
        {
            // Copies every property row of this control onto the answer; a repeated name
            // overwrites the earlier value because AddProperty assigns by key.
            foreach (DataRow rp in dtProperties.Select("ctl_id = " + ctl_id))
            {
                string name = (string)rp["name"];
                string value = (string)rp["value"];
                ans.AddProperty(name, value);
            }
        }

        /// <summary>
        /// Text, SKSCode and SortOrder are required, because a DBNull there makes the cast or parse
        /// throw, which the caller's catch turns into a shortened result. Group id and width are
        /// optional. Font is handed to SetFont as the raw cell value, which may be DBNull.
        /// </summary>
        private void ReadQuestionHeader(DataTable dtQuestions, int questionIndex, DQObject dq)
        {
            dq.QuestionText = (string)dtQuestions.Rows[questionIndex]["text"];
            dq.SKSCode = (string)dtQuestions.Rows[questionIndex]["SKSCode"];


            dq.SortOrder = Int16.Parse(dtQuestions.Rows[questionIndex]["SortOrder"].ToString());



            if (!(dtQuestions.Rows[questionIndex]["groupid"] is DBNull))
            {
                dq.groupid = (string)dtQuestions.Rows[questionIndex]["groupid"];
            }

            dq.SetFont(dtQuestions.Rows[questionIndex]["font"]);

            if (!(dtQuestions.Rows[questionIndex]["width"] is DBNull))
            {
                dq.Width = short.Parse(dtQuestions.Rows[questionIndex]["width"].ToString());
            }
        }

        /// <summary>
        /// Loading the XSD before ReadXml makes the DataSet shape the input by that schema. The
        /// result is written out again with GetXml and kept in doc for the table walk and for
        /// GetAllGroups. A missing resource or any decode failure here is logged and rethrown,
        /// whereas failures in the later table walk are only logged.
        /// </summary>
        public List<DQObject> GetAllObjects(Stream xmlStream)
        {
            try
            {
                this.doc = new XmlDocument();

                string resourcename = Assembly.GetExecutingAssembly().GetName().Name + XSD_DQ;
                DataSet ds = new DataSet();
                using (var myXsdStream = Assembly.GetExecutingAssembly().GetManifestResourceStream(resourcename))
                {
                    if (myXsdStream == null)
                    {
                        log.Error("Unable to open XSD resource : " + resourcename);
                        throw new ApplicationException("Unable to open XSD resource : " + resourcename);
                    }
                    ds.ReadXmlSchema(myXsdStream);
                }
                ds.ReadXml(xmlStream);

                doc.LoadXml(ds.GetXml());

                return GetAllObjects();
            }
            catch (Exception ex)
            {
                log.Error("Failed to decode schema definition xml", ex);
                log.Debug(ex);
                throw;
            }
        }

        public List<DQObject> GetAllObjects(string sxml)
        {
            // The text is encoded as UTF-8 bytes and handed to the stream overload, which does all
            // the parsing.
            MemoryStream stream = new MemoryStream(System.Text.Encoding.UTF8.GetBytes(sxml));

            return GetAllObjects(stream);
        }

      

        public Dictionary<string, Group> GetAllGroups()
        {
            return GetAllGroups(this.doc);
        }



        /// <summary>
        /// Generates the schema definition xml for the given groups and questions
        /// </summary>
        public static string GenerateXML(IEnumerable<DQObject> alQuestions, IEnumerable<Group> alGroups)
        {
            // All groups come first, then all questions, each on its own line inside one questions
            // root. With one group and one question the result is the declaration and root, CRLF,
            // the group XML, CRLF, the question XML, CRLF, and the closing tag. Each fragment is
            // inserted exactly as its ToXML returns it.
            string _qs = "<?xml version=\"1.0\" encoding=\"utf-8\"?><questions xmlns=\"http://tempuri.org/testdata.xsd\">";
            foreach (Group aq in alGroups)
            {
                _qs += (string.Format("\r\n{0}", aq.ToXML()));
            }
            foreach (DQObject aq in alQuestions)
            {
                _qs += (string.Format("\r\n{0}", aq.ToXML()));
            }
            _qs += "\r\n</questions>";
            return _qs;
        }


        /// <summary>
        /// Writes copies of the questions after clearing the code on answers whose SKSCode starts
        /// with TASD, TMCD or TMSD. For example, an answer coded "TASD12" gets an empty SKSCode and
        /// an empty SKSCode property, while "ABC1" is left as is. The clearing is applied to the
        /// objects returned by DQObject.Copy, and groups pass through unchanged.
        /// </summary>
        public static string ExportXML(IEnumerable<DQObject> alQuestions, IEnumerable<Group> alGroups)
        {
            List<DQObject> _allQuestions = new List<DQObject>();
            foreach (DQObject question in alQuestions)
            {
                var copy = DQObject.Copy(question);

                foreach (DQAnswer answer in copy.AnswerControlCollection)
                {
                    if (answer.SKSCode.StartsWith("TASD") || answer.SKSCode.StartsWith("TMCD") || answer.SKSCode.StartsWith("TMSD"))
                    {
                        answer.SKSCode = "";
                        answer.AnswerControlProperties["SKSCode"] = ""; ;
                    }
                }



                _allQuestions.Add(copy);
            }


            return DQGenerator.GenerateXML(_allQuestions, alGroups);
        }


    }
}
