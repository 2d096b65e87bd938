/*
 * Maps a wrapping context value to a new wrapper instance, creating a fresh one on each call.
 */
using PrireRel.CybeTor.Framework.ContextWrappers.PatientContext;
using PrireRel.CybeTor.Framework.ContextWrappers.ToolContext;
using PrireRel.CybeTor.Framework.ContextWrappers.PatientJournalContext;
using PrireRel.CybeTor.Framework.ContextWrappers.WebSchema;
using PrireRel.CybeTor.Framework.ContextWrappers.SystemContext;
using PrireRel.CybeTor.Framework.ContextWrappers.UserContext;
using PrireRel.CybeTor.Framework.ContextWrappers.BlankContext;

namespace PrireRel.CybeTor.Framework
{
	public class UIPContextWrapperFatory
	{
		/// <summary>
		/// Private constructor, so the class is used only through its static method.
		/// </summary>
		private UIPContextWrapperFatory()
		{
		}

		#region UIP Context Wrapper Creation

		public static IUIPContextWrapper CreateContextWrapper(enumUIPContext context)
		{
			switch (context)
			{
				// None, and any value not listed below, return null instead of throwing, so
				// callers must handle a missing wrapper.
				case enumUIPContext.None:
					return null;

				case enumUIPContext.Patient:
					return new PatientContextWrapper();

				case enumUIPContext.Tool:
					return new ToolContextWrapper();

				case enumUIPContext.PatientJournal:
					return new PatientJournalContextWrapper();

				case enumUIPContext.WebSchema:
					return new WebSchemaContextWrapper();

                case enumUIPContext.System:
                    return new SystemContextWrapper();

                case enumUIPContext.User:
                    return new UserContextWrapper();

                case enumUIPContext.Blank:
                    return new BlankContextWrapper();

				default:
					return null;
			}
		}

		#endregion
	}
}
