namespace PrireRel.ObdeRa.Child.DL
{
	using System;
    using System.Collections.Generic;
    using PrireRel.Data;

	/// <summary>
	/// Data object that defines a child statistic<br>
	/// 
	/// </br>
	/// </summary>
	public class ChildStatisticResultObject : PrireRel.Data.DataObject
	{

		/// <summary>
		/// Accessor-constant for member variables in the internal hastable<br>
		/// Data</br>
		/// </summary>
        public const string ITEM_DATA = "data";		// Stored as List of string, and use Data set and get property

        /// <summary>
        /// Accessor-constant for member variables in the internal hastable<br>
        /// Name</br>
        /// </summary>
        public const string ITEM_NAME = "name";		// Use Name set and get property


        /// <summary>
        /// The static XMLTAG constant is set to an XML-tag relevant for
        /// storage of child statistic objects<br>
        /// ChildStatisticResultObject constant for the xmltag used in parsings related to the child statistic object</br>
        /// </summary>
        public const string XMLTAG_ENTITY = "childStatisticResult";

        #region Overrides Methods

        /// <summary>
        /// Unique key<br>
        /// Always an empty string</br>
        /// </summary>
        /// <returns>UniqueKey</returns>
        public override String UniqueKey 
		{
			get 
			{
				// This always returns an empty string and the setter discards its value, so result
				// rows cannot be told apart by key.
				return "";
			}
			set 
			{
			}
		}

		/// <summary>
		/// XML tag<br>
		/// The xml tag that will be returned on xml parsings</br>
		/// </summary>
		/// <returns>The string-cast member variable XMLTAG_ENTITY</returns>
		public override string EntityTag() 
		{
            // ToString on a string returns that same string.
            return XMLTAG_ENTITY.ToString();
		}

        #endregion

        #region Public Properties

        #region Properties from database

        /// <summary>
        /// Name<br>
        /// Gets and sets the name</br>
        /// </summary>
        /// <value>Name (string)</value>
        [DatabaseFieldAttribute("name")]
        public string Name
        {
            get
            {
                return (string)this.Items[ITEM_NAME];
            }
            set
            {
                (this.Items[ITEM_NAME]) = value;
            }
        }

        /// <summary>
        /// Data<br>
        /// Gets and sets the data</br>
        /// </summary>
        /// <value>Data ( List string)</value>
        [DatabaseFieldAttribute("data")]
        public List<string> Data
        {
            get
            {
                // The item must hold a List<string> or null. Any other type makes this cast throw.
                return (List<string>)this.Items[ITEM_DATA];
            }
            set
            {
                this.Items[ITEM_DATA] = value;
            }
        }

        /// <summary>
        /// returns all the DataObjects keyTags
        /// </summary>
        public override string[] KeyTags
        {
            // This returns the UniqueKey value, which is always an empty string, not an item name.
            // So the single key tag is always "".
            get { return new string[] { UniqueKey }; }
        }

        #endregion #region Properties from database

        #region Constructors

        /// <summary>
        /// Constructor<br>
        /// </summary>
        public ChildStatisticResultObject() : base() 
		{
		}

		#endregion
    }
    #endregion
}
