/*
 * Event data that carries a single integer element index, passed to the constructor and kept in a
 * settable property.
 */
using System;

namespace PrireRel.ObdeRa.Parent.UI.ParentWelfareSchema
{
    public class ParentWelfareSchemaQuestionEventArgs : EventArgs
    {

        public int ElementIndex { get; set; }

        #region Constructors
        public ParentWelfareSchemaQuestionEventArgs(int elementIndex)
        {
            this.ElementIndex = elementIndex;
        }
        #endregion

    }
}
