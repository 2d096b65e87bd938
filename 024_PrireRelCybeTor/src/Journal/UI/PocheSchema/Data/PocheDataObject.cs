/*
 * Stores patient poche snapshots inside journal result items and reads them back. DataSerializer
 * turns an object into SOAP XML, base64-encodes it and splits the text into chunks, each prefixed
 * with its index. ResultItemDataManager scans an intervention's results that have the code
 * AUX3701C, joins the chunks again and wraps each readable snapshot in a PocheDataObject, keeping
 * the list sorted by date. PocheDataObject holds that text with its result item and date,
 * deserializes the PatientPocheDataObject on first access, and AddToResult writes the chunks back.
 * New snapshots go through Create inside an Edit/Commit on the business manager.
 */
using System;
using System.Text;
using System.Collections;
using PrireRel.CybeTor.Journal.BM;
using log4net;
using NullableTypes;

namespace PrireRel.CybeTor.Journal.UI.PocheSchema.Data
{
	/// <summary>
	/// Sorts by Date through CompareTo, and owns the cached PatientPocheDataObject that Dispose
	/// releases.
	/// </summary>
	public class PocheDataObject : IComparable, IDisposable
	{
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        private PrireRel.CybeTor.Journal.BM.Model.ResultItem _result;
        private NullableDateTime _Date;
        private string _stringValue;
        private PatientPocheDataObject _ppdo;
		public PrireRel.CybeTor.Journal.BM.Model.ResultItem Result
        {
            get { return _result; }
            set { _result = value; }
        }
		public NullableDateTime Date
        {
            get { return _Date; }
            set { _Date = value; }
        }
		public string StringValue
        {
            get { return _stringValue; }
            set { _stringValue = value; }
        }
        /// <summary>
        /// Result must already be set. Each chunk of StringValue is added as one TMZAA001 string,
        /// followed by the current time under TMZAA002.
        /// </summary>
        public void AddToResult()
        {
            foreach (string str in DataSerializer.ConvertToArrayList(StringValue))
                Result.addString("TMZAA001", str);
            Result.addDate("TMZAA002", DateTime.Now);
        }

        /// <summary>
        /// The getter deserializes StringValue only on the first call and caches the object. Every
        /// call then refreshes its bindings and copies this object's Date onto it. The setter
        /// serializes at once, so StringValue matches the object as it was at that moment. Later
        /// edits to the object reach StringValue only if it is assigned again.
        /// </summary>
        public PatientPocheDataObject PatientPocheData
        {
            get
            {
                if (_ppdo == null)
                {
                    _ppdo = DataSerializer.Deserialize(StringValue) as PatientPocheDataObject;
                }
                if (_ppdo != null)
                {
                    _ppdo.RefreshBindings();
                }
                this._ppdo.Date = this.Date;
                return _ppdo;
            }
            set
            {
                _stringValue = DataSerializer.Serialize(value);
                _ppdo = value;
                _ppdo.Parent = this;
            }
        }
		/// <summary>
		/// Compares by date value, which lets ArrayList.Sort put snapshots in ascending date order.
		/// Anything that is not a PocheDataObject compares as equal.
		/// </summary>
		public int CompareTo(object obj)
		{
			PocheDataObject pod = obj as PocheDataObject;
			if (pod != null)
			{
				return this.Date.Value.CompareTo(pod.Date.Value);
			}
			else
			{
				return 0;
			}
		}

		public override string ToString()
		{
			return Date.Value.ToString();
		}


        public void Dispose()
        {
            try
            {
                this.Result = null;
                if (_ppdo != null)
                {
                    _ppdo.Dispose();
                }
                _ppdo = null;
                _stringValue = null;
            }
            catch (Exception ex)
            {
                log.Error("Error in dispose", ex);
            }
        }
	}


	/// <summary>
	/// Builds the list of snapshots for one intervention and keeps it current as results are added
	/// through the business manager.
	/// </summary>
	public class ResultItemDataManager : IDisposable
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private ContinuationBusinessManager _cbm;
        public PrireRel.CybeTor.Journal.BM.Model.InterventionItem _intervention;

        private ArrayList _pocheData;

        /// <summary>
        /// Subscribes to the manager's result additions before loading the existing results, then
        /// sorts them by date.
        /// </summary>
        public ResultItemDataManager(ContinuationBusinessManager cbm, PrireRel.CybeTor.Journal.BM.Model.InterventionItem ii)
        {

            Cbm = cbm;
            _intervention = ii;
            Cbm.Results.ItemAdded += new BM.Model.ResultAdded(Results_ItemAdded);
            PocheData = new ArrayList();
            foreach (PrireRel.CybeTor.Journal.BM.Model.ResultItem ri in ii.Results)
            {
                ExtractData(ri, PocheData);
            }
            PocheData.Sort();
        }
        public ResultItemDataManager(PrireRel.Interfaces.IPatient po, PrireRel.CybeTor.Journal.BM.Model.InterventionItem ii)
            : this(BusinessManagers.continuationBusinessManager(po), ii)
        {
        }
        public ContinuationBusinessManager Cbm
        {
            get { return _cbm; }
            set { _cbm = value; }
        }

        public ArrayList PocheData
        {
            get { return _pocheData; }
            set { _pocheData = value; }
        }

        /// <summary>
        /// Only results with code AUX3701C are read. Their TMZAA001 lines are kept only if the
        /// joined text deserializes; a null documented date falls back to the current time. Any
        /// failure is logged and that result is skipped.
        /// </summary>
        void ExtractData(PrireRel.CybeTor.Journal.BM.Model.ResultItem ri, ArrayList al)
		{
			if("AUX3701C".Equals(ri.SKSCode))
			{
                string[] lines = ri.getStringValueArray("TMZAA001");
				try
				{
                    ArrayList arrLines = new ArrayList(lines);
					if(DataSerializer.CanDeserializeArray(arrLines))
					{
                        PocheDataObject pdo = new PocheDataObject();
                        pdo.Date = (NullableDateTime)((DateTime?)ri.Status.Documented.Date ?? DateTime.Now);
						pdo.StringValue = DataSerializer.ConvertToString(arrLines);
						pdo.Result = ri;
						al.Add(pdo);
					}
				}
				catch(Exception ex)
				{
                    log.Error("ExtractData failed", ex);
				}                
			}
        }
        /// <summary>
        /// Results that arrive with a negative GepjId are not read yet. They are watched until
        /// their id changes.
        /// </summary>
        void Results_ItemAdded(PrireRel.CybeTor.Journal.BM.Model.InterventionItem sender, PrireRel.CybeTor.Journal.BM.Model.ResultItem result)
        {
            if (result.GepjId < 0)
            {
                result.GepjIdChanged += new EventHandler(result_GepjIdChanged);
            }
        }
        /// <summary>
        /// The handler detaches itself so each result is read once. The new entry is appended
        /// without re-sorting the list.
        /// </summary>
        void result_GepjIdChanged(object sender, EventArgs e)
        {
            PrireRel.CybeTor.Journal.BM.Model.ResultItem ri = (PrireRel.CybeTor.Journal.BM.Model.ResultItem)sender;
            ri.GepjIdChanged -= new EventHandler(result_GepjIdChanged);
            ExtractData(ri, this.PocheData);
        }



        /// <summary>
        /// The result item is created and filled, added to the intervention and given status code
        /// TMTABD01, all within one Edit/Commit. The snapshot joins PocheData only after Commit
        /// succeeds. On any failure the edit is cancelled if it is still open, and null is
        /// returned.
        /// </summary>
        public PocheDataObject Create(PocheDataObject pdo)
        {
            try
            {
                Cbm.Edit();
                PrireRel.CybeTor.Journal.BM.Model.ResultItem tmp = Cbm.createResultItem("AUX3701C");
                pdo.Result = tmp;
                pdo.AddToResult();
                _intervention.Results.Add(pdo.Result);
                pdo.Result.Status.SKScode = "TMTABD01";
                Cbm.Commit();
                this.PocheData.Add(pdo);
                return pdo;
            }
            catch (Exception ex)
            {
                log.Error("Unable to create a PocheDataObject", ex);
                if (Cbm.InEditMode)
                {
                    Cbm.Cancel();
                }
            }
            return null;
        }

        /// <summary>
        /// Matches the first snapshot on the same calendar day whose time is less than 10 ms away.
        /// For example, 10:00:00.005 matches a stored 10:00:00.000. Snapshots with a null date are
        /// skipped.
        /// </summary>
        public PocheDataObject Find(DateTime dt)
        {
            foreach (PocheDataObject pdo in _pocheData)
            {
                if (!pdo.Date.IsNull && System.DateTime.Compare(dt.Date, pdo.Date.Value.Date) == 0)
                {
                    TimeSpan ts = dt.Subtract(pdo.Date.Value);
                    if (Math.Abs(ts.TotalMilliseconds) < 10)
                    {
                        return pdo;
                    }
                }
            }
            return null;
        }
        /// <summary>
        /// Compares each stored Result with the given item using ==.
        /// </summary>
        public PocheDataObject Find(PrireRel.CybeTor.Journal.BM.Model.ResultItem ri)
        {
            foreach (PocheDataObject pdo in _pocheData)
            {
                if (pdo.Result == ri)
                {
                    return pdo;
                }
            }
            return null;
        }

        /// <summary>
        /// Detaches the ItemAdded handler and disposes every snapshot. Errors are logged instead of
        /// thrown.
        /// </summary>
        public void Dispose()
        {
            try
            {
                if (this.Cbm != null)
                {
                    this.Cbm.Results.ItemAdded -= new BM.Model.ResultAdded(Results_ItemAdded);
                }
                this.Cbm = null;
                this._intervention = null;
                foreach (PocheDataObject pod in _pocheData)
                {
                    pod.Dispose();
                }
            }
            catch (Exception ex)
            {
                log.Error("Error in dispose",ex);
            }
        }
    }



	class DataSerializer
    {
        private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// 120 * 1024 = 122880 characters per stored chunk.
        /// </summary>
        public const int MAX_STRING_LEN = 120 * 1024;

        /// <summary>
        /// Returns a new SoapFormatter on every access, so the surrogate selector that Deserialize
        /// sets stays on its own instance.
        /// </summary>
        public static System.Runtime.Serialization.IFormatter Formatter
        {
            get {
                System.Runtime.Serialization.Formatters.Soap.SoapFormatter formatter = new System.Runtime.Serialization.Formatters.Soap.SoapFormatter();
                formatter.Binder = new PocheBinder();
                return formatter;
            }
        }
        /// <summary>
        /// Assembly names starting with PrireRel.EPJ are redirected to this assembly, and the
        /// PrireRel.EPJ.Controls.Poche.Data namespace is rewritten to this one, so such stored
        /// snapshots bind to the current types. Any resolved type outside the permitted set aborts
        /// deserialization.
        /// </summary>
        private class PocheBinder : System.Runtime.Serialization.SerializationBinder
        {
            private static string assemblyToUse =
                typeof(PocheDataManager).Assembly.FullName;
            public override Type BindToType(string assemblyName, string typeName)
            {
                // Only assembly names beginning "PrireRel.EPJ" are redirected. All other assembly
                // names are passed to Type.GetType unchanged.
                string referencedAssembly = (assemblyName.StartsWith("PrireRel.EPJ")) ? assemblyToUse : assemblyName;
                typeName = typeName.Replace("PrireRel.EPJ.Controls.Poche.Data", "PrireRel.CybeTor.Journal.UI.PocheSchema.Data");
                Type type = Type.GetType(typeName + ", " + referencedAssembly);
                if (type != null && !IsPermittedType(type))
                {
                    throw new System.Runtime.Serialization.SerializationException(
                        string.Format("Type '{0}' is not permitted in poche data", type.FullName));
                }
                return type;
            }

            /// <summary>
            /// Arrays are judged by their element type, and generic types are refused. Types from
            /// this assembly, assemblies named "PrireRel.*" and the NullableTypes assembly are
            /// allowed. From the core library only primitives, enums, object, string, DateTime,
            /// TimeSpan, decimal, Guid and System.Collections types are allowed.
            /// </summary>
            private static bool IsPermittedType(Type type)
            {
                // Jagged and multi-dimensional arrays are unwrapped to their innermost element
                // type before the checks below.
                while (type.IsArray)
                {
                    type = type.GetElementType();
                }
                if (type.IsGenericType)
                {
                    return false;
                }
                System.Reflection.Assembly assembly = type.Assembly;
                if (assembly.FullName == assemblyToUse
                    || assembly.GetName().Name.StartsWith("PrireRel.")
                    || assembly == typeof(NullableDateTime).Assembly)
                {
                    return true;
                }
                if (assembly == typeof(object).Assembly)
                {
                    return type.IsPrimitive
                        || type.IsEnum
                        || type == typeof(object)
                        || type == typeof(string)
                        || type == typeof(DateTime)
                        || type == typeof(TimeSpan)
                        || type == typeof(decimal)
                        || type == typeof(Guid)
                        || type.Namespace == "System.Collections";
                }
                return false;
            }
        }
        
		public static ArrayList GetSerializedTextArray(object obj)
		{
			return DataSerializer.ConvertToArrayList(DataSerializer.Serialize(obj));
		}

        public static object GetDeserializedObject(ArrayList alStrings)
        {
            return DataSerializer.Deserialize(DataSerializer.ConvertToString(alStrings));
        }

        /// <summary>
        /// Sorts the caller's list in place, then strips each "[NNN]" prefix and appends the rest.
        /// Three-digit zero-padded indices sort in order. A prefix longer than five characters,
        /// such as "[1000]", or a line not starting with "[" throws ArgumentException.
        /// </summary>
        public static string ConvertToString(ArrayList alStrings)
        {
            alStrings.Sort();
            StringBuilder sb = new StringBuilder(MAX_STRING_LEN*alStrings.Count);
            foreach(string s in alStrings)
            {
                int i = s.IndexOf("]")+1;
                if(i>5 || !s.StartsWith("["))
                {
                    throw new ArgumentException("Not a valid string");
                }
                sb.Append(s.Substring(i));
            }
            return sb.ToString();
        }
        
        /// <summary>
        /// Splits the text into pieces of MAX_STRING_LEN characters, each prefixed with its index
        /// padded to at least three digits. For example, 250000 characters become "[000]" and
        /// "[001]" pieces of 122880 characters each and a "[002]" piece of 4240. Empty text gives
        /// an empty list, and an exact multiple leaves no empty last piece.
        /// </summary>
        public static ArrayList ConvertToArrayList(string text)
        {
            ArrayList acceptedLines = new ArrayList();

            StringBuilder sb = new StringBuilder(MAX_STRING_LEN);
            CharEnumerator en = text.GetEnumerator();
            while (en.MoveNext())
            {
                sb.Append(en.Current);
                if (sb.Length >= MAX_STRING_LEN)
                {
                    string x = string.Format("[{0:00#}]{1}", acceptedLines.Count, sb);
                    acceptedLines.Add(x);
                    sb = new StringBuilder(MAX_STRING_LEN);
                }
            }
            if (sb.Length > 0)
            {
                string x = string.Format("[{0:00#}]{1}", acceptedLines.Count, sb);
                acceptedLines.Add(x);
            }
            return acceptedLines;
        }

        /// <summary>
        /// Also sorts the given list, through ConvertToString.
        /// </summary>
        public static bool CanDeserializeArray(ArrayList al)
        {
            return CanDeserialize(ConvertToString(al));
        }



        /// <summary>
        /// The SOAP XML is read back from the stream as text, then base64-encoded over its UTF-8
        /// bytes. The result is plain ASCII, which ConvertToArrayList can chunk safely.
        /// </summary>
        public static string Serialize(object o)
        {
            System.IO.MemoryStream ms = new System.IO.MemoryStream();
            Formatter.Serialize(ms, o);
            System.IO.StreamReader sr = new System.IO.StreamReader(ms);
            sr.BaseStream.Seek(0, System.IO.SeekOrigin.Begin);
            string result = sr.ReadToEnd();
            sr.Close();
            ms.Close();
            result = base64Encode(result);
            return  result;
        }
		/// <summary>
		/// Reverses Serialize: the base64 text is decoded to the XML string, turned back into UTF-8
		/// bytes and read with the restricting binder and the DateTime surrogate.
		/// </summary>
		public static object Deserialize(string serializedText)
		{
			serializedText = base64Decode(serializedText);
			System.IO.MemoryStream ms = new System.IO.MemoryStream(Encoding.UTF8.GetBytes(serializedText), false);
			System.Runtime.Serialization.IFormatter formatter = Formatter;
			System.Runtime.Serialization.SurrogateSelector selector = new System.Runtime.Serialization.SurrogateSelector();
			selector.AddSurrogate(typeof(DateTime), formatter.Context, new DateTimeSurrogate());
			formatter.SurrogateSelector = selector;
			return formatter.Deserialize(ms);
		}

        /// <summary>
        /// A date in the stored text is read as its text says; Mono's SOAP reader then completes it
        /// once more as an ISerializable without data, which throws. Here it is kept as read.
        /// </summary>
        private class DateTimeSurrogate : System.Runtime.Serialization.ISerializationSurrogate
        {
            public void GetObjectData(object obj, System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
            {
            }
            public object SetObjectData(object obj, System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context, System.Runtime.Serialization.ISurrogateSelector selector)
            {
                return obj;
            }
        }

        /// <summary>
        /// True only when deserialization yields a non-null object. Any exception is logged and
        /// reported as false.
        /// </summary>
        public static bool CanDeserialize(string serializedText)
        {
			try
			{
				if(DataSerializer.Deserialize(serializedText)!=null)
				{
					return true;
				}
			}
			catch (Exception ex)
			{
				log.Error("CanDeserialize method found unsupported data entity  ", ex);
			}
			return false;
        }
        /// <summary>
        /// Null input gives the empty string. Encoding errors are rethrown as a plain Exception
        /// carrying the original message.
        /// </summary>
        static string base64Encode(string data)
        {
            if (data != null)
            {
                try
                {
                    byte[] encData_byte = new byte[data.Length];
                    encData_byte = System.Text.Encoding.UTF8.GetBytes(data);
                    String encodedData = Convert.ToBase64String(encData_byte);
                    return encodedData;
                }
                catch (Exception e)
                {
                    throw new Exception("Error in base64Encode" + e.Message);
                }
            }
            else  
                return string.Empty;
        }
        /// <summary>
        /// Null input gives the empty string. Invalid base64 is rethrown as a plain Exception
        /// carrying the original message.
        /// </summary>
        static string base64Decode(string data)
        {
            if (data != null)
            {
                try
                {
                    System.Text.UTF8Encoding encoder = new System.Text.UTF8Encoding();
                    System.Text.Decoder utf8Decode = encoder.GetDecoder();
                    byte[] todecode_byte = Convert.FromBase64String(data);
                    int charCount = utf8Decode.GetCharCount(todecode_byte, 0, todecode_byte.Length);
                    char[] decoded_char = new char[charCount];
                    utf8Decode.GetChars(todecode_byte, 0, todecode_byte.Length, decoded_char, 0);
                    String result = new String(decoded_char);
                    return result;
                }
                catch (Exception e)
                {
                    throw new Exception("Error in base64Decode" + e.Message);
                }
            }
            else 
                return string.Empty;
        }
    }
}
