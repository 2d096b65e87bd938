using System;
using System.Linq;

using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.View;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls
{
    /// <summary>
    /// A class inheriting from the DynamicUIPHostBase class,
    /// acting as this is the base class for all, and yet does
    /// not take input from the user itself, and hence not
    /// validation, save functions but are inteded to be
    /// viewed.
    /// </summary>
    public class DynamicUIPHostReadOnly : DynamicUIPHostBase
    {
        public DynamicUIPHostReadOnly(string funcid)
            : base(funcid)
        { }

        #region ICustomAnswerControl Members
        /// <summary>
        /// Sets current time as current answer
        /// </summary>
        public override void InvokeSave()
        {
            // The time is formatted with the current culture, so the stored text depends on the
            // machine's settings.
            this.State = System.DateTime.Now.ToString();
        }
        /// <summary>
        /// Takes no input from the user. Hence this function does nothing
        /// </summary>
        /// <param name="answer"></param>
        public override void SetAnswer(PrireRel.CybeTor.DynamicSchema.BM.Answer answer)
        {
            
        }
        /// <summary>
        /// Takes no input from the user, hence everything is valid.
        /// </summary>
        /// <returns>True</returns>
        public override bool IsInputValid()
        {
            return true;
        }
        #endregion
  
    }
}
