/*
 * Holds a questionnaire group's label and numeric id, and writes them with the inherited sort
 * order as a group element with the label XML-escaped.
 */
namespace PrireRel.CybeTor.DynamicSchema.BM
{
	/// <summary>
	/// Contains a group name of heading name.
	/// </summary>
	public class Group : PrireRel.CybeTor.DynamicSchema.BM.XMLConvertibleObject
	{
		private string _Text;
		private int _groupId;
		
		public Group()
		{
			
		}

		public string Text
		{
			get
			{
				return _Text;
			}
			set
			{
				_Text = value;
			}
		}

		public int GroupId
		{
			get
			{
				return _groupId;
			}
			set
			{
				_groupId = value;
			}
		}

		/// <summary>
		/// GroupId and SortOrder are numbers, so only the label needs escaping.
		/// </summary>
		public override string ToXML()
		{
			return string.Format(@"<group><groupid>{0}</groupid><sortOrder>{1}</sortOrder><label>{2}</label></group>",
				GroupId, SortOrder, Encode(Text));
		}
	}
}
