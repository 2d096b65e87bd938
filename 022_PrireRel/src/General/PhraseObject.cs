/*
 * Wraps one phrase record as a DataObject whose values live in the inherited Items store under the
 * field-name constants, with DatabaseField attributes mapping each stored property to its column.
 * The phrase text column holds both the visible text and an optional completion marker at its end.
 * PhraseText and AssignCompletionStatus read and rewrite that one raw value, so text edits keep
 * the marker while reads strip it. The phrase ID is the sole key, exposed as text through
 * UniqueKey and named alone in KeyTags.
 */
using System;
using PrireRel.Data;

namespace PrireRel.General
{
	/// <summary>
	/// A business data object for text phrases.
	/// </summary>
	public class PhraseObject : DataObject
	{
        // processing action id
        public const string ASSIGN_COMPLETION_STATUS = "[TERMINATE]";

        public PhraseObject()
            : base()
        {

        }

        // tags
        public const string XMLTAG_ENTITY = "phrase";

        

        // Data dictionary field names
        public const string ITEM_PHRASE_ID = "phraseID";
        /// <summary>
        /// Keys into Items; the DatabaseField attributes below repeat the same strings, so a rename
        /// must change both.
        /// </summary>
        public const string ITEM_PHRASE_TEXT = "phraseText";
        public const string ITEM_PHRASE_CATEGORY_ID = "phraseCategoryID";
        public const string ITEM_LAST_MODIFIED_BY = "lastModifiedBy";
        public const string ITEM_LASE_MODIFIED_DATE = "lastModifiedDate";
        public const string ITEM_SORT_ORDER = "sortOrder";
        public const string ITEM_CLINIC_ID = "clinicId";
        public const string ITEM_DENTIST_ID = "dentistId";


        [DatabaseField("phraseID")]
        public int PhraseId
        {
            get
            {
                return (int)Items[ITEM_PHRASE_ID];
            }
            set
            {
                Items[ITEM_PHRASE_ID] = value;
            }
        }

        /// <summary>
        /// Raw column value, including the completion marker when set; use PhraseText for the text
        /// without it.
        /// </summary>
        [DatabaseField("phraseText")]
        public string SysPhraseTextRaw
        {
            get
            {
                return (string)Items[ITEM_PHRASE_TEXT];
            }
            set
            {
                Items[ITEM_PHRASE_TEXT] = value;
            }
        }

        public string PhraseText
        {
            get
            {
                // Remove(int) drops everything from the first marker onward, so "Call
                // back[TERMINATE]" yields "Call back", and any text after the marker is lost too.
                if (SysPhraseTextRaw.Contains(ASSIGN_COMPLETION_STATUS))
                {
                    return SysPhraseTextRaw.Remove(SysPhraseTextRaw.IndexOf(ASSIGN_COMPLETION_STATUS));
                    
                }
                else
                {
                    return SysPhraseTextRaw;
                }
                
            }
            set
            {
                // The raw text is stored as given, keeping an existing completion marker, so a value
                // that contains the marker also sets AssignCompletionStatus.
                bool completed = AssignCompletionStatus;
                SysPhraseTextRaw = value;
                // Example: with raw "Done[TERMINATE]", assigning "Next" stores "Next" and then
                // re-appends the marker, giving "Next[TERMINATE]".
                if (completed)
                {
                    AssignCompletionStatus = true;
                }
            }
        }

        public bool AssignCompletionStatus
        {
            get
            {
                // A missing key and null text both count as not completed, so the Contains call
                // never runs on null.
                if (!Items.ContainsKey(ITEM_PHRASE_TEXT))
                {
                    return false;
                    
                }
                else if (SysPhraseTextRaw == null) 
                {
                    return false;
                }
                else
                {
                    return SysPhraseTextRaw.Contains(ASSIGN_COMPLETION_STATUS);
                }
            }
            set
            {
                if (value) 
                {
                    // A missing key and a null value both become an empty string before appending,
                    // so setting true on a fresh object leaves the raw text as just the marker.
                    if (!Items.ContainsKey(ITEM_PHRASE_TEXT))
                    {
                        SysPhraseTextRaw = "";
                    }

                    if (SysPhraseTextRaw == null)
                    {
                        SysPhraseTextRaw = "";
                    }

                    // Appends only when no marker is present, so repeated true assignments don't
                    // stack markers.
                    if (!SysPhraseTextRaw.Contains(ASSIGN_COMPLETION_STATUS))
                    {
                        SysPhraseTextRaw += ASSIGN_COMPLETION_STATUS;
                    }
                }
                else 
                {
                    // Clearing null text does nothing; otherwise the cut at the marker matches the
                    // PhraseText getter, so text after the marker is dropped.
                    if (SysPhraseTextRaw == null)
                    {
                       return;
                    }

                    else if (SysPhraseTextRaw.Contains(ASSIGN_COMPLETION_STATUS))
                    {
                        SysPhraseTextRaw = SysPhraseTextRaw.Remove(SysPhraseTextRaw.IndexOf(ASSIGN_COMPLETION_STATUS));
                    }
                }
            }
        }
        [DatabaseField("phraseCategoryID")]
        public int PhraseCategoryId
        {
            get
            {
                return (int)Items[ITEM_PHRASE_CATEGORY_ID];
            }
            set
            {
                Items[ITEM_PHRASE_CATEGORY_ID] = value;
            }
        }

        [DatabaseField("lastModifiedBy")]
        public int LastModifiedBy
        {
            get
            {
                return (int)Items[ITEM_LAST_MODIFIED_BY];
            }
            set
            {
                Items[ITEM_LAST_MODIFIED_BY] = value;
            }
        }
        [DatabaseField("lastModifiedDate")]
        public DateTime? LastModifiedDate
        {
            get
            {
                // The nullable cast lets a stored null come back as no date.
                return (DateTime?)Items[ITEM_LASE_MODIFIED_DATE];
            }
            set
            {
                Items[ITEM_LASE_MODIFIED_DATE] = value;
            }
        }


		
		public override string EntityTag() 
		{
            return XMLTAG_ENTITY; 
		}

		public override string UniqueKey 
		{
			get
			{
                // Round-trips the integer ID as text; the setter's Int32.Parse throws
                // FormatException on input such as "abc".
                return PhraseId.ToString();
			}
			set
			{
                PhraseId = Int32.Parse(value);
			}
		}

		public override string[] KeyTags 
		{
			get 
            { 
				// Builds a new single-element array on each call, naming the phrase ID as the only
				// key field.
				return new string[]
				{
                    ITEM_PHRASE_ID
				};
			}
		}

        public override string ToString()
        {
            // Falls back to the base description while the ID is 0 or the text is null; otherwise
            // ID 7 with text "Recall" gives "7 Recall".
            if (PhraseId == 0 || PhraseText == null)
            {
                return base.ToString();
            }
            else
            {
                return PhraseId + " " + PhraseText;
            }
        }

        [DatabaseField("sortOrder")]
        public int SortOrder
        {
            get
            {
                return (int)Items[ITEM_SORT_ORDER];
            }

            set
            {
                Items[ITEM_SORT_ORDER] = value;
            }
        }

        [DatabaseField("clinicId")]
        public int? ClinicId
        {
            get
            {
                return (int?)Items[ITEM_CLINIC_ID];
            }

            set
            {
                Items[ITEM_CLINIC_ID] = value;
            }
        }

        [DatabaseField("dentistId")]
        public int? DentistId
        {
            get
            {
                return (int?)Items[ITEM_DENTIST_ID];
            }

            set
            {
                Items[ITEM_DENTIST_ID] = value;
            }
        }
    }
}
