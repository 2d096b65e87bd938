/*
 * Holds one entry of a parent's schema list: the child it concerns, the business manager and
 * course behind it, the embedded function to launch and the date it was documented. The date comes
 * from the last header the manager returns for the course, or is set to today for a newly created
 * entry. It can be recalculated after the course, manager or child changes. TitelAndDocumentedDate
 * turns the child and the date into the line of text the list shows.
 */
using System;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.Journal;
using PrireRel.ObdeRa.Parent.DL;
using static PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.Parent.UI.ParentSchemaWrapper
{
    public class ParentSchemaWrapperListItem
    {
        private string schemaFunctionId;
        private System.Nullable<System.DateTime> _Documented;

        #region Properties
        public ChildObject ChildObject { get; set; }

        public Guid UIPGuid { get; set; }
        public GenericOneItemManager BM { get; set; }

        public string FunctionID
        {
            get { return schemaFunctionId; }
        }

        public System.Nullable<DateTime> Documented
        {
            get
            {
                return _Documented;
            }
        }
        public JournalSchemaCourseObject Course { get; set; }
        #endregion

        #region CTOR
        /// <summary>
        /// Derives the documented date from the course's headers. UIPGuid stays empty until a
        /// launched function's task id is stored in it.
        /// </summary>
        public ParentSchemaWrapperListItem(ChildObject child, GenericOneItemManager genericOneItemManager, JournalSchemaCourseObject course, string embeddedSchemaFunctionId)
        {
            schemaFunctionId = embeddedSchemaFunctionId;
            BM = genericOneItemManager;
            ChildObject = child;
            Course = course;
            _Documented = ResolveDocumentedFromHeaderInfo(course, genericOneItemManager);
            UIPGuid = Guid.Empty;
        }

        /// <summary>
        /// Stamps the date as today instead of reading it from headers.
        /// </summary>
        public ParentSchemaWrapperListItem(ChildObject child, GenericOneItemManager genericOneItemManager, JournalSchemaCourseObject course, string embeddedSchemaFunctionId, bool newSchema)
        {
            schemaFunctionId = embeddedSchemaFunctionId;
            BM = genericOneItemManager;
            ChildObject = child;
            Course = course;
            _Documented = DateTime.Today;
            UIPGuid = Guid.Empty;
        }
        #endregion        

        /// <summary>
        /// Replaces the child before recalculating, so a pushed child shows in the list text
        /// together with the new date.
        /// </summary>
        public void RecalcDocumented(ChildObject child)
        {
            ChildObject = child;
            RecalcDocumented();
        }

        /// <summary>
        /// Reads Course and BM as they are now, so callers set both first. A null Course clears the
        /// date.
        /// </summary>
        public void RecalcDocumented()
        {
            _Documented = ResolveDocumentedFromHeaderInfo(Course, BM);
        }

        /// <summary>
        /// With no child the text is the date followed by the current user's initials. With a child
        /// it is the child's Cpr text, a tab and the date. A missing date falls back to the current
        /// date at display time, so an item with no headers shows today's date.
        /// </summary>
        public virtual string TitelAndDocumentedDate
        {
            get
            {
                if (ChildObject == null)
                {
                    if (_Documented.HasValue)
                    {
                        return _Documented.Value.ToString("dd-MM-yyyy") + " af: " + TMCUser.Initials;
                    }
                    else
                    {
                        return DateTime.Now.ToString("dd-MM-yyyy") + " af: " + TMCUser.Initials;
                    }
                }
                else
                {
                    if (_Documented.HasValue)
                    {
                        return ChildObject.CprMassaged + '\t' + _Documented.Value.ToString("dd-MM-yyyy");
                    }
                    else
                    {
                        return ChildObject.CprMassaged + '\t' + DateTime.Now.ToString("dd-MM-yyyy");
                    }
                }
            }
        }

        #region Gets the latest header datetime according to retrieved course. 

        /// <summary>
        /// Returns null for a null course or an empty header array. Otherwise it returns the
        /// DocumentedDate of the last element getHeaders returns. bm must be non-null whenever
        /// course is.
        /// </summary>
        protected DateTime? ResolveDocumentedFromHeaderInfo(JournalSchemaCourseObject course, GenericOneItemManager bm)
        {

            if (course == null)
            {
                return null;
            }
            else
            {

                JournalSchemaDataHeaderObject[] theHeaders = bm.getHeaders(course);
                if (theHeaders.Length == 0)
                {
                    return null;
                }
                else
                {
                    
                    return theHeaders[theHeaders.Length - 1].DocumentedDate;
                }
            }
        }

        #endregion
    }
}
