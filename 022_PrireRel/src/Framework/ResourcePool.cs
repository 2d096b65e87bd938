using System;
using System.Xml;
using System.Collections;
using static PrireRel.Configuration.Statics;


namespace PrireRel.Framework
{
	/// <summary>
	/// ResourcePool indeholder Resources...
	///  To make things possible then. The ResourcePool is a ResourceBundle & a ResourceReader
	///  I.E.:
	/// 
	///  ResourcePool.ResourcePool = new ResourcePool();
	///  ResourcePool.GetString("SomeId");
	/// </summary>
	public class ResourcePool : AbstractResourcePool
	{
		/// <summary>
		/// Maps element names in LORVAFENStrings.xml to their inner text.
		/// </summary>
		private Hashtable HT;

		#region Constructors

        /// <summary>
        /// The Constructor is by default a read constructor
        /// Creates a HashTable of Resources /keywords.
        /// </summary>
		public ResourcePool()
		{
			XmlDocument theResources = new XmlDocument();
			// The file is read once in the constructor. A missing file or bad XML makes the
			// constructor throw.
			theResources.Load(TMCGeneralConfig.ConfigFolder+"LORVAFENStrings.xml");

            HT = new Hashtable();

			XmlNode theWalker = theResources.SelectSingleNode("/LORVAFENStrings");
			if (theWalker != null)
			{
				// Every child node is stored under its Name. Comment or text nodes would go in
				// under names such as "#comment". A name that appears twice makes Hashtable.Add
				// throw.
				for (XmlNode theString = theWalker.FirstChild; theString != null; theString = theString.NextSibling)
				{
                    string theName = theString.Name;
					string theValue = theString.InnerText;

					HT.Add(theName, theValue);
				}
			}

			theResources = null;
		}
		#endregion 

		#region Methods

        /// <summary>
        /// Retrieves a specific resource string in the current language file of the application
        /// </summary>
        /// <param name="Id">The key for the string</param>
        /// <returns>Resource sting that matches the input key</returns>
        public override string GetString(String Id)
		{
			// An unknown Id gives an empty string rather than an exception, so a missing text
			// shows up as blank UI text.
			if (HT.ContainsKey(Id))
			{
				return HT[Id].ToString();
			}
			else
			{
				return "";
			}
		}

		#endregion 

	}
}
