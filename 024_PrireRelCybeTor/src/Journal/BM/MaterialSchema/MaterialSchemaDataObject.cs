/*
 * Holds a material schema's 102 text entries as string fields, in six groups of seventeen named a
 * to e and beskrivelse. It fills those fields from a journal intervention result and writes them
 * back as result values. setFromResult refreshes the inherited result cache, sorts the
 * sub-results, and copies each one whose ResultType equals one of the element codes into the
 * matching field. PrepareForSave works the other way: it turns every non-empty field into a
 * StrSimple result keyed by the same code and passes it to the inherited addValue. The element
 * codes are the only link between the two directions, so a field and its code have to appear
 * together in both the switch and PrepareForSave. Callers fill the fields through the properties
 * or setFromResult and then call PrepareForSave once per instance, because a second call throws.
 */
using System;
using System.Collections.Generic;
using PrireRel.Journal.ArcheTypes;
using PrireRel.CybeTor.Journal.BM.Model;

namespace PrireRel.CybeTor.Journal.BM.MaterialSchema
{
	/// <summary>
	/// Derives from ResultItem, and uses getIntValue, addValue and JournalInterventionResult from
	/// it; none of these are declared here. The class has no constructor of its own, so the
	/// implicit parameterless one runs the base constructor, and every field starts at the
	/// initializer values below.
	/// </summary>
	public class MaterialSchemaDataObject : ResultItem
	{
		/// <summary>
		/// One-way latch that PrepareForSave sets after its last addValue. Nothing shown resets it,
		/// setFromResult included, so once it is true this instance can never be prepared again,
		/// and the values must go into a new instance instead.
		/// </summary>
		private bool dataPreparedForSave = false;
		/// <summary>
		/// Each entry field starts as "", so PrepareForSave skips it until it is filled. A field
		/// that setFromResult never assigns keeps whatever value it held before.
		/// </summary>
		private string material_a_1 = "";
		private string material_a_2 = "";
		private string material_a_3 = "";
		private string material_a_4 = "";
		private string material_a_5 = "";
		private string material_a_6 = "";
		private string material_a_7 = "";
		private string material_a_8 = "";
		private string material_a_9 = "";
		private string material_a_10 = "";
		private string material_a_11 = "";
		private string material_a_12 = "";
		private string material_a_13 = "";
		private string material_a_14 = "";
		private string material_a_15 = "";
		private string material_a_16 = "";
		private string material_a_17 = "";

		/// <summary>
		/// Same seventeen-slot layout as the a group. Slots 1 to 13 and slots 14 to 17 take their
		/// codes from two separate runs in the constant table, so a slot's number alone does not
		/// give its code.
		/// </summary>
		private string material_b_1 = "";
		private string material_b_2 = "";
		private string material_b_3 = "";
		private string material_b_4 = "";
		private string material_b_5 = "";
		private string material_b_6 = "";
		private string material_b_7 = "";
		private string material_b_8 = "";
		private string material_b_9 = "";
		private string material_b_10 = "";
		private string material_b_11 = "";
		private string material_b_12 = "";
		private string material_b_13 = "";
		private string material_b_14 = "";
		private string material_b_15 = "";
		private string material_b_16 = "";
		private string material_b_17 = "";

		/// <summary>
		/// Group c keeps the same rule as the other groups: an entry left at "" is not written by
		/// PrepareForSave, and an entry with no matching sub-result keeps its value when
		/// setFromResult runs.
		/// </summary>
		private string material_c_1 = "";
		private string material_c_2 = "";
		private string material_c_3 = "";
		private string material_c_4 = "";
		private string material_c_5 = "";
		private string material_c_6 = "";
		private string material_c_7 = "";
		private string material_c_8 = "";
		private string material_c_9 = "";
		private string material_c_10 = "";
		private string material_c_11 = "";
		private string material_c_12 = "";
		private string material_c_13 = "";
		private string material_c_14 = "";
		private string material_c_15 = "";
		private string material_c_16 = "";
		private string material_c_17 = "";

		/// <summary>
		/// Group d fields are only ever written by their properties or by the d cases in
		/// setFromResult. Nothing else in the class changes them.
		/// </summary>
		private string material_d_1 = "";
		private string material_d_2 = "";
		private string material_d_3 = "";
		private string material_d_4 = "";
		private string material_d_5 = "";
		private string material_d_6 = "";
		private string material_d_7 = "";
		private string material_d_8 = "";
		private string material_d_9 = "";
		private string material_d_10 = "";
		private string material_d_11 = "";
		private string material_d_12 = "";
		private string material_d_13 = "";
		private string material_d_14 = "";
		private string material_d_15 = "";
		private string material_d_16 = "";
		private string material_d_17 = "";

		/// <summary>
		/// Group e is the last of the five lettered groups. PrepareForSave handles it just before
		/// the beskrivelse group.
		/// </summary>
		private string material_e_1 = "";
		private string material_e_2 = "";
		private string material_e_3 = "";
		private string material_e_4 = "";
		private string material_e_5 = "";
		private string material_e_6 = "";
		private string material_e_7 = "";
		private string material_e_8 = "";
		private string material_e_9 = "";
		private string material_e_10 = "";
		private string material_e_11 = "";
		private string material_e_12 = "";
		private string material_e_13 = "";
		private string material_e_14 = "";
		private string material_e_15 = "";
		private string material_e_16 = "";
		private string material_e_17 = "";

		/// <summary>
		/// The beskrivelse slots 1 to 13 use the lowest codes in the table, yet PrepareForSave
		/// emits this group after all five lettered groups, because emission follows field order
		/// and not code order.
		/// </summary>
		private string material_beskrivelse_1 = "";
		private string material_beskrivelse_2 = "";
		private string material_beskrivelse_3 = "";
		private string material_beskrivelse_4 = "";
		private string material_beskrivelse_5 = "";
		private string material_beskrivelse_6 = "";
		private string material_beskrivelse_7 = "";
		private string material_beskrivelse_8 = "";
		private string material_beskrivelse_9 = "";
		private string material_beskrivelse_10 = "";
		private string material_beskrivelse_11 = "";
		private string material_beskrivelse_12 = "";
		private string material_beskrivelse_13 = "";
		private string material_beskrivelse_14 = "";
		private string material_beskrivelse_15 = "";
		private string material_beskrivelse_16 = "";
		private string material_beskrivelse_17 = "";
		#region Element definitions
		/// <summary>
		/// Each constant is a ResultType value. It is used as a case label in setFromResult and as
		/// the key passed to StrSimple in PrepareForSave. Slots 1 to 13 of groups a to e take
		/// consecutive codes in group order, thirteen per group; for example a_1 is TMTDDA014 and
		/// b_1 is TMTDDA027, which is 14 + 13. C# rejects duplicate constant case labels, so adding
		/// a code that repeats an existing one fails to compile instead of quietly sending two
		/// results to one field.
		/// </summary>
		private const string ELEM_MATERIAL_A_1 = "TMTDDA014";
		private const string ELEM_MATERIAL_A_2 = "TMTDDA015";
		private const string ELEM_MATERIAL_A_3 = "TMTDDA016";
		private const string ELEM_MATERIAL_A_4 = "TMTDDA017";
		private const string ELEM_MATERIAL_A_5 = "TMTDDA018";
		private const string ELEM_MATERIAL_A_6 = "TMTDDA019";
		private const string ELEM_MATERIAL_A_7 = "TMTDDA020";
		private const string ELEM_MATERIAL_A_8 = "TMTDDA021";
		private const string ELEM_MATERIAL_A_9 = "TMTDDA022";
		private const string ELEM_MATERIAL_A_10 = "TMTDDA023";
		private const string ELEM_MATERIAL_A_11 = "TMTDDA024";
		private const string ELEM_MATERIAL_A_12 = "TMTDDA025";
		private const string ELEM_MATERIAL_A_13 = "TMTDDA026";
		/// <summary>
		/// B_1 follows straight after A_13. The a group's slots 14 to 17 are declared much further
		/// down with the later run of codes.
		/// </summary>
		private const string ELEM_MATERIAL_B_1 = "TMTDDA027";
		private const string ELEM_MATERIAL_B_2 = "TMTDDA028";
		private const string ELEM_MATERIAL_B_3 = "TMTDDA029";
		private const string ELEM_MATERIAL_B_4 = "TMTDDA030";
		private const string ELEM_MATERIAL_B_5 = "TMTDDA031";
		private const string ELEM_MATERIAL_B_6 = "TMTDDA032";
		private const string ELEM_MATERIAL_B_7 = "TMTDDA033";
		private const string ELEM_MATERIAL_B_8 = "TMTDDA034";
		private const string ELEM_MATERIAL_B_9 = "TMTDDA035";
		private const string ELEM_MATERIAL_B_10 = "TMTDDA036";
		private const string ELEM_MATERIAL_B_11 = "TMTDDA037";
		private const string ELEM_MATERIAL_B_12 = "TMTDDA038";
		private const string ELEM_MATERIAL_B_13 = "TMTDDA039";
		/// <summary>
		/// C_1 is TMTDDA040, which is 27 + 13. The same thirteen-code step continues through the d
		/// and e groups.
		/// </summary>
		private const string ELEM_MATERIAL_C_1 = "TMTDDA040";
		private const string ELEM_MATERIAL_C_2 = "TMTDDA041";
		private const string ELEM_MATERIAL_C_3 = "TMTDDA042";
		private const string ELEM_MATERIAL_C_4 = "TMTDDA043";
		private const string ELEM_MATERIAL_C_5 = "TMTDDA044";
		private const string ELEM_MATERIAL_C_6 = "TMTDDA045";
		private const string ELEM_MATERIAL_C_7 = "TMTDDA046";
		private const string ELEM_MATERIAL_C_8 = "TMTDDA047";
		private const string ELEM_MATERIAL_C_9 = "TMTDDA048";
		private const string ELEM_MATERIAL_C_10 = "TMTDDA049";
		private const string ELEM_MATERIAL_C_11 = "TMTDDA050";
		private const string ELEM_MATERIAL_C_12 = "TMTDDA051";
		private const string ELEM_MATERIAL_C_13 = "TMTDDA052";
		/// <summary>
		/// D_1 is TMTDDA053 and E_1 below is TMTDDA066, so the first run of lettered codes ends at
		/// E_13 = 066 + 12 = 078.
		/// </summary>
		private const string ELEM_MATERIAL_D_1 = "TMTDDA053";
		private const string ELEM_MATERIAL_D_2 = "TMTDDA054";
		private const string ELEM_MATERIAL_D_3 = "TMTDDA055";
		private const string ELEM_MATERIAL_D_4 = "TMTDDA056";
		private const string ELEM_MATERIAL_D_5 = "TMTDDA057";
		private const string ELEM_MATERIAL_D_6 = "TMTDDA058";
		private const string ELEM_MATERIAL_D_7 = "TMTDDA059";
		private const string ELEM_MATERIAL_D_8 = "TMTDDA060";
		private const string ELEM_MATERIAL_D_9 = "TMTDDA061";
		private const string ELEM_MATERIAL_D_10 = "TMTDDA062";
		private const string ELEM_MATERIAL_D_11 = "TMTDDA063";
		private const string ELEM_MATERIAL_D_12 = "TMTDDA064";
		private const string ELEM_MATERIAL_D_13 = "TMTDDA065";
		private const string ELEM_MATERIAL_E_1 = "TMTDDA066";
		private const string ELEM_MATERIAL_E_2 = "TMTDDA067";
		private const string ELEM_MATERIAL_E_3 = "TMTDDA068";
		private const string ELEM_MATERIAL_E_4 = "TMTDDA069";
		private const string ELEM_MATERIAL_E_5 = "TMTDDA070";
		private const string ELEM_MATERIAL_E_6 = "TMTDDA071";
		private const string ELEM_MATERIAL_E_7 = "TMTDDA072";
		private const string ELEM_MATERIAL_E_8 = "TMTDDA073";
		private const string ELEM_MATERIAL_E_9 = "TMTDDA074";
		private const string ELEM_MATERIAL_E_10 = "TMTDDA075";
		private const string ELEM_MATERIAL_E_11 = "TMTDDA076";
		private const string ELEM_MATERIAL_E_12 = "TMTDDA077";
		private const string ELEM_MATERIAL_E_13 = "TMTDDA078";
		/// <summary>
		/// The beskrivelse codes 001 to 013 come before every lettered code even though they are
		/// declared after them. Declaration order in this region has no effect on behaviour; only
		/// the string values matter.
		/// </summary>
		private const string ELEM_MATERIAL_BESKRIVELSE_1 = "TMTDDA001";
		private const string ELEM_MATERIAL_BESKRIVELSE_2 = "TMTDDA002";
		private const string ELEM_MATERIAL_BESKRIVELSE_3 = "TMTDDA003";
		private const string ELEM_MATERIAL_BESKRIVELSE_4 = "TMTDDA004";
		private const string ELEM_MATERIAL_BESKRIVELSE_5 = "TMTDDA005";
		private const string ELEM_MATERIAL_BESKRIVELSE_6 = "TMTDDA006";
		private const string ELEM_MATERIAL_BESKRIVELSE_7 = "TMTDDA007";
		private const string ELEM_MATERIAL_BESKRIVELSE_8 = "TMTDDA008";
		private const string ELEM_MATERIAL_BESKRIVELSE_9 = "TMTDDA009";
		private const string ELEM_MATERIAL_BESKRIVELSE_10 = "TMTDDA010";
		private const string ELEM_MATERIAL_BESKRIVELSE_11 = "TMTDDA011";
		private const string ELEM_MATERIAL_BESKRIVELSE_12 = "TMTDDA012";
		private const string ELEM_MATERIAL_BESKRIVELSE_13 = "TMTDDA013";
		/// <summary>
		/// Slot 14 to 17 codes for all six groups come from a second run, 079 to 102, four per
		/// group, starting with beskrivelse. beskrivelse_14 is 079, a_14 is 083, and e_17 ends at
		/// 079 + 6 × 4 − 1 = 102. A new slot 18 would need a code outside 001 to 102 to stay
		/// unique.
		/// </summary>
		private const string ELEM_MATERIAL_BESKRIVELSE_14 = "TMTDDA079";
		private const string ELEM_MATERIAL_BESKRIVELSE_15 = "TMTDDA080";
		private const string ELEM_MATERIAL_BESKRIVELSE_16 = "TMTDDA081";
		private const string ELEM_MATERIAL_BESKRIVELSE_17 = "TMTDDA082";
		/// <summary>
		/// A_14 (083) is not next to A_13 (026). Matching a field to its code by numeric neighbour
		/// gives the wrong answer for slots 14 to 17.
		/// </summary>
		private const string ELEM_MATERIAL_A_14 = "TMTDDA083";
		private const string ELEM_MATERIAL_A_15 = "TMTDDA084";
		private const string ELEM_MATERIAL_A_16 = "TMTDDA085";
		private const string ELEM_MATERIAL_A_17 = "TMTDDA086";
		private const string ELEM_MATERIAL_B_14 = "TMTDDA087";
		private const string ELEM_MATERIAL_B_15 = "TMTDDA088";
		private const string ELEM_MATERIAL_B_16 = "TMTDDA089";
		private const string ELEM_MATERIAL_B_17 = "TMTDDA090";
		private const string ELEM_MATERIAL_C_14 = "TMTDDA091";
		private const string ELEM_MATERIAL_C_15 = "TMTDDA092";
		private const string ELEM_MATERIAL_C_16 = "TMTDDA093";
		private const string ELEM_MATERIAL_C_17 = "TMTDDA094";
		private const string ELEM_MATERIAL_D_14 = "TMTDDA095";
		private const string ELEM_MATERIAL_D_15 = "TMTDDA096";
		private const string ELEM_MATERIAL_D_16 = "TMTDDA097";
		private const string ELEM_MATERIAL_D_17 = "TMTDDA098";
		private const string ELEM_MATERIAL_E_14 = "TMTDDA099";
		private const string ELEM_MATERIAL_E_15 = "TMTDDA100";
		private const string ELEM_MATERIAL_E_16 = "TMTDDA101";
		private const string ELEM_MATERIAL_E_17 = "TMTDDA102";
		#endregion
		#region Properties
		/// <summary>
		/// Each property is a plain pass-through with no trimming, validation or change tracking.
		/// The setter stores null as given, and because null != "" is true, a null set here is not
		/// skipped by PrepareForSave and reaches the StrSimple constructor.
		/// </summary>
		public String Material_a_1
		{
			get { return material_a_1; }
			set { this.material_a_1 = value; }
		}
		public String Material_a_2
		{
			get { return material_a_2; }
			set { this.material_a_2 = value; }
		}
		public String Material_a_3
		{
			get { return material_a_3; }
			set { this.material_a_3 = value; }
		}
		public String Material_a_4
		{
			get { return material_a_4; }
			set { this.material_a_4 = value; }
		}
		public String Material_a_5
		{
			get { return material_a_5; }
			set { this.material_a_5 = value; }
		}
		public String Material_a_6
		{
			get { return material_a_6; }
			set { this.material_a_6 = value; }
		}
		public String Material_a_7
		{
			get { return material_a_7; }
			set { this.material_a_7 = value; }
		}
		public String Material_a_8
		{
			get { return material_a_8; }
			set { this.material_a_8 = value; }
		}
		public String Material_a_9
		{
			get { return material_a_9; }
			set { this.material_a_9 = value; }
		}
		public String Material_a_10
		{
			get { return material_a_10; }
			set { this.material_a_10 = value; }
		}
		public String Material_a_11
		{
			get { return material_a_11; }
			set { this.material_a_11 = value; }
		}
		public String Material_a_12
		{
			get { return material_a_12; }
			set { this.material_a_12 = value; }
		}
		public String Material_a_13
		{
			get { return material_a_13; }
			set { this.material_a_13 = value; }
		}
		public String Material_a_14
		{
			get { return material_a_14; }
			set { this.material_a_14 = value; }
		}
		public String Material_a_15
		{
			get { return material_a_15; }
			set { this.material_a_15 = value; }
		}
		public String Material_a_16
		{
			get { return material_a_16; }
			set { this.material_a_16 = value; }
		}
		public String Material_a_17
		{
			get { return material_a_17; }
			set { this.material_a_17 = value; }
		}
		/// <summary>
		/// Setting a property to "" is how a caller leaves an entry out of the next save, because
		/// PrepareForSave tests only for the empty string.
		/// </summary>
		public String Material_b_1
		{
			get { return material_b_1; }
			set { this.material_b_1 = value; }
		}
		public String Material_b_2
		{
			get { return material_b_2; }
			set { this.material_b_2 = value; }
		}
		public String Material_b_3
		{
			get { return material_b_3; }
			set { this.material_b_3 = value; }
		}
		public String Material_b_4
		{
			get { return material_b_4; }
			set { this.material_b_4 = value; }
		}
		public String Material_b_5
		{
			get { return material_b_5; }
			set { this.material_b_5 = value; }
		}
		public String Material_b_6
		{
			get { return material_b_6; }
			set { this.material_b_6 = value; }
		}
		public String Material_b_7
		{
			get { return material_b_7; }
			set { this.material_b_7 = value; }
		}
		public String Material_b_8
		{
			get { return material_b_8; }
			set { this.material_b_8 = value; }
		}
		public String Material_b_9
		{
			get { return material_b_9; }
			set { this.material_b_9 = value; }
		}
		public String Material_b_10
		{
			get { return material_b_10; }
			set { this.material_b_10 = value; }
		}
		public String Material_b_11
		{
			get { return material_b_11; }
			set { this.material_b_11 = value; }
		}
		public String Material_b_12
		{
			get { return material_b_12; }
			set { this.material_b_12 = value; }
		}
		public String Material_b_13
		{
			get { return material_b_13; }
			set { this.material_b_13 = value; }
		}
		public String Material_b_14
		{
			get { return material_b_14; }
			set { this.material_b_14 = value; }
		}
		public String Material_b_15
		{
			get { return material_b_15; }
			set { this.material_b_15 = value; }
		}
		public String Material_b_16
		{
			get { return material_b_16; }
			set { this.material_b_16 = value; }
		}
		public String Material_b_17
		{
			get { return material_b_17; }
			set { this.material_b_17 = value; }
		}
		/// <summary>
		/// A value made only of spaces is not equal to "" and is therefore saved. No whitespace
		/// check happens anywhere in the class.
		/// </summary>
		public String Material_c_1
		{
			get { return material_c_1; }
			set { this.material_c_1 = value; }
		}
		public String Material_c_2
		{
			get { return material_c_2; }
			set { this.material_c_2 = value; }
		}
		public String Material_c_3
		{
			get { return material_c_3; }
			set { this.material_c_3 = value; }
		}
		public String Material_c_4
		{
			get { return material_c_4; }
			set { this.material_c_4 = value; }
		}
		public String Material_c_5
		{
			get { return material_c_5; }
			set { this.material_c_5 = value; }
		}
		public String Material_c_6
		{
			get { return material_c_6; }
			set { this.material_c_6 = value; }
		}
		public String Material_c_7
		{
			get { return material_c_7; }
			set { this.material_c_7 = value; }
		}
		public String Material_c_8
		{
			get { return material_c_8; }
			set { this.material_c_8 = value; }
		}
		public String Material_c_9
		{
			get { return material_c_9; }
			set { this.material_c_9 = value; }
		}
		public String Material_c_10
		{
			get { return material_c_10; }
			set { this.material_c_10 = value; }
		}
		public String Material_c_11
		{
			get { return material_c_11; }
			set { this.material_c_11 = value; }
		}
		public String Material_c_12
		{
			get { return material_c_12; }
			set { this.material_c_12 = value; }
		}
		public String Material_c_13
		{
			get { return material_c_13; }
			set { this.material_c_13 = value; }
		}
		public String Material_c_14
		{
			get { return material_c_14; }
			set { this.material_c_14 = value; }
		}
		public String Material_c_15
		{
			get { return material_c_15; }
			set { this.material_c_15 = value; }
		}
		public String Material_c_16
		{
			get { return material_c_16; }
			set { this.material_c_16 = value; }
		}
		public String Material_c_17
		{
			get { return material_c_17; }
			set { this.material_c_17 = value; }
		}
		/// <summary>
		/// Reading a property before setFromResult or any setter returns the initial "", not a
		/// value from the journal result.
		/// </summary>
		public String Material_d_1
		{
			get { return material_d_1; }
			set { this.material_d_1 = value; }
		}
		public String Material_d_2
		{
			get { return material_d_2; }
			set { this.material_d_2 = value; }
		}
		public String Material_d_3
		{
			get { return material_d_3; }
			set { this.material_d_3 = value; }
		}
		public String Material_d_4
		{
			get { return material_d_4; }
			set { this.material_d_4 = value; }
		}
		public String Material_d_5
		{
			get { return material_d_5; }
			set { this.material_d_5 = value; }
		}
		public String Material_d_6
		{
			get { return material_d_6; }
			set { this.material_d_6 = value; }
		}
		public String Material_d_7
		{
			get { return material_d_7; }
			set { this.material_d_7 = value; }
		}
		public String Material_d_8
		{
			get { return material_d_8; }
			set { this.material_d_8 = value; }
		}
		public String Material_d_9
		{
			get { return material_d_9; }
			set { this.material_d_9 = value; }
		}
		public String Material_d_10
		{
			get { return material_d_10; }
			set { this.material_d_10 = value; }
		}
		public String Material_d_11
		{
			get { return material_d_11; }
			set { this.material_d_11 = value; }
		}
		public String Material_d_12
		{
			get { return material_d_12; }
			set { this.material_d_12 = value; }
		}
		public String Material_d_13
		{
			get { return material_d_13; }
			set { this.material_d_13 = value; }
		}
		public String Material_d_14
		{
			get { return material_d_14; }
			set { this.material_d_14 = value; }
		}
		public String Material_d_15
		{
			get { return material_d_15; }
			set { this.material_d_15 = value; }
		}
		public String Material_d_16
		{
			get { return material_d_16; }
			set { this.material_d_16 = value; }
		}
		public String Material_d_17
		{
			get { return material_d_17; }
			set { this.material_d_17 = value; }
		}
		/// <summary>
		/// Writing a property after PrepareForSave has run changes the field but cannot be saved
		/// from this instance, because the latch makes any further PrepareForSave call throw.
		/// </summary>
		public String Material_e_1
		{
			get { return material_e_1; }
			set { this.material_e_1 = value; }
		}
		public String Material_e_2
		{
			get { return material_e_2; }
			set { this.material_e_2 = value; }
		}
		public String Material_e_3
		{
			get { return material_e_3; }
			set { this.material_e_3 = value; }
		}
		public String Material_e_4
		{
			get { return material_e_4; }
			set { this.material_e_4 = value; }
		}
		public String Material_e_5
		{
			get { return material_e_5; }
			set { this.material_e_5 = value; }
		}
		public String Material_e_6
		{
			get { return material_e_6; }
			set { this.material_e_6 = value; }
		}
		public String Material_e_7
		{
			get { return material_e_7; }
			set { this.material_e_7 = value; }
		}
		public String Material_e_8
		{
			get { return material_e_8; }
			set { this.material_e_8 = value; }
		}
		public String Material_e_9
		{
			get { return material_e_9; }
			set { this.material_e_9 = value; }
		}
		public String Material_e_10
		{
			get { return material_e_10; }
			set { this.material_e_10 = value; }
		}
		public String Material_e_11
		{
			get { return material_e_11; }
			set { this.material_e_11 = value; }
		}
		public String Material_e_12
		{
			get { return material_e_12; }
			set { this.material_e_12 = value; }
		}
		public String Material_e_13
		{
			get { return material_e_13; }
			set { this.material_e_13 = value; }
		}
		public String Material_e_14
		{
			get { return material_e_14; }
			set { this.material_e_14 = value; }
		}
		public String Material_e_15
		{
			get { return material_e_15; }
			set { this.material_e_15 = value; }
		}
		public String Material_e_16
		{
			get { return material_e_16; }
			set { this.material_e_16 = value; }
		}
		public String Material_e_17
		{
			get { return material_e_17; }
			set { this.material_e_17 = value; }
		}
		/// <summary>
		/// The beskrivelse properties behave exactly like the lettered ones. Their field is what
		/// PrepareForSave tests, and the property is what it reads; both are the same storage, so
		/// they always agree.
		/// </summary>
		public String Material_beskrivelse_1
		{
			get { return material_beskrivelse_1; }
			set { this.material_beskrivelse_1 = value; }
		}
		public String Material_beskrivelse_2
		{
			get { return material_beskrivelse_2; }
			set { this.material_beskrivelse_2 = value; }
		}
		public String Material_beskrivelse_3
		{
			get { return material_beskrivelse_3; }
			set { this.material_beskrivelse_3 = value; }
		}
		public String Material_beskrivelse_4
		{
			get { return material_beskrivelse_4; }
			set { this.material_beskrivelse_4 = value; }
		}
		public String Material_beskrivelse_5
		{
			get { return material_beskrivelse_5; }
			set { this.material_beskrivelse_5 = value; }
		}
		public String Material_beskrivelse_6
		{
			get { return material_beskrivelse_6; }
			set { this.material_beskrivelse_6 = value; }
		}
		public String Material_beskrivelse_7
		{
			get { return material_beskrivelse_7; }
			set { this.material_beskrivelse_7 = value; }
		}
		public String Material_beskrivelse_8
		{
			get { return material_beskrivelse_8; }
			set { this.material_beskrivelse_8 = value; }
		}
		public String Material_beskrivelse_9
		{
			get { return material_beskrivelse_9; }
			set { this.material_beskrivelse_9 = value; }
		}
		public String Material_beskrivelse_10
		{
			get { return material_beskrivelse_10; }
			set { this.material_beskrivelse_10 = value; }
		}
		public String Material_beskrivelse_11
		{
			get { return material_beskrivelse_11; }
			set { this.material_beskrivelse_11 = value; }
		}
		public String Material_beskrivelse_12
		{
			get { return material_beskrivelse_12; }
			set { this.material_beskrivelse_12 = value; }
		}
		public String Material_beskrivelse_13
		{
			get { return material_beskrivelse_13; }
			set { this.material_beskrivelse_13 = value; }
		}
		public String Material_beskrivelse_14
		{
			get { return material_beskrivelse_14; }
			set { this.material_beskrivelse_14 = value; }
		}
		public String Material_beskrivelse_15
		{
			get { return material_beskrivelse_15; }
			set { this.material_beskrivelse_15 = value; }
		}
		public String Material_beskrivelse_16
		{
			get { return material_beskrivelse_16; }
			set { this.material_beskrivelse_16 = value; }
		}
		public String Material_beskrivelse_17
		{
			get { return material_beskrivelse_17; }
			set { this.material_beskrivelse_17 = value; }
		}
		#endregion
		/// <summary>
		/// Copies stored sub-result values into the matching fields and returns nothing. It reads
		/// JournalInterventionResult and SubResults with no null check, so a null there throws
		/// before any field is assigned. It neither checks nor resets the save latch, so it can run
		/// before or after PrepareForSave.
		/// </summary>
		public void setFromResult()
		{
			// Runs before SubResults is read below. The returned integer is discarded, and the
			// string argument is passed as it stands.
			this.getIntValue("force refresh (dummy string)");       // Enforce refresh of result cache

			// The list comes straight from SubResults, and List.Sort on the next line reorders
			// this list object itself rather than a copy made here.
			List<PrireRel.Journal.JournalInterventionResultObject> things = this.JournalInterventionResult.SubResults;
			// Order matters because each matching case overwrites its field. If two sub-results
			// share a ResultType, the field ends with the one sorted last; for example two
			// TMTDDA014 entries "x" then "y" leave material_a_1 as "y". List.Sort is not stable,
			// so the winner between equally ranked duplicates is not fixed.
			things.Sort(new PrireRel.Journal.InterventionResultSorter());
			foreach (PrireRel.Journal.JournalInterventionResultObject r in things)
			{
				// A C# string switch compares the ResultType with each label ordinally and
				// case-sensitively. A sub-result whose type matches no constant falls out of the
				// switch without a default branch and is ignored, and no field is cleared for it.
				switch (r.ResultType)
				{
					// Each case wraps the sub-result in a new StrSimple and stores its StringValue
					// unchanged. If that value is "", the field is later skipped by PrepareForSave
					// just like an unfilled entry.
					case ELEM_MATERIAL_A_1: material_a_1 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_2: material_a_2 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_3: material_a_3 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_4: material_a_4 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_5: material_a_5 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_6: material_a_6 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_7: material_a_7 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_8: material_a_8 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_9: material_a_9 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_10: material_a_10 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_11: material_a_11 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_12: material_a_12 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_13: material_a_13 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_14: material_a_14 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_15: material_a_15 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_16: material_a_16 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_A_17: material_a_17 = (new StrSimple(r)).StringValue; break;
					// The cases are listed in field order, not code order. A switch selects the
					// label equal to the value, so rearranging the cases does not change which
					// field is filled.
					case ELEM_MATERIAL_B_1: material_b_1 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_2: material_b_2 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_3: material_b_3 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_4: material_b_4 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_5: material_b_5 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_6: material_b_6 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_7: material_b_7 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_8: material_b_8 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_9: material_b_9 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_10: material_b_10 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_11: material_b_11 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_12: material_b_12 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_13: material_b_13 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_14: material_b_14 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_15: material_b_15 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_16: material_b_16 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_B_17: material_b_17 = (new StrSimple(r)).StringValue; break;
					// A sub-result typed TMTDDA040 fills material_c_1; the c slots 14 to 17 are
					// reached through codes 091 to 094 further down.
					case ELEM_MATERIAL_C_1: material_c_1 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_2: material_c_2 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_3: material_c_3 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_4: material_c_4 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_5: material_c_5 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_6: material_c_6 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_7: material_c_7 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_8: material_c_8 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_9: material_c_9 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_10: material_c_10 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_11: material_c_11 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_12: material_c_12 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_13: material_c_13 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_14: material_c_14 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_15: material_c_15 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_16: material_c_16 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_C_17: material_c_17 = (new StrSimple(r)).StringValue; break;
					// A d_14 result (TMTDDA095) lands in material_d_14 even though its code
					// follows c_17 (094) rather than d_13 (065).
					case ELEM_MATERIAL_D_1: material_d_1 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_2: material_d_2 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_3: material_d_3 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_4: material_d_4 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_5: material_d_5 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_6: material_d_6 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_7: material_d_7 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_8: material_d_8 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_9: material_d_9 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_10: material_d_10 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_11: material_d_11 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_12: material_d_12 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_13: material_d_13 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_14: material_d_14 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_15: material_d_15 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_16: material_d_16 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_D_17: material_d_17 = (new StrSimple(r)).StringValue; break;
					// The e cases are the last of the lettered groups; E_17 (TMTDDA102) is the
					// highest code any case handles.
					case ELEM_MATERIAL_E_1: material_e_1 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_2: material_e_2 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_3: material_e_3 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_4: material_e_4 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_5: material_e_5 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_6: material_e_6 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_7: material_e_7 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_8: material_e_8 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_9: material_e_9 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_10: material_e_10 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_11: material_e_11 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_12: material_e_12 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_13: material_e_13 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_14: material_e_14 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_15: material_e_15 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_16: material_e_16 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_E_17: material_e_17 = (new StrSimple(r)).StringValue; break;
					// The beskrivelse cases close the switch. Their slots 1 to 13 use TMTDDA001 to
					// 013, and slots 14 to 17 use 079 to 082.
					case ELEM_MATERIAL_BESKRIVELSE_1: material_beskrivelse_1 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_2: material_beskrivelse_2 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_3: material_beskrivelse_3 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_4: material_beskrivelse_4 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_5: material_beskrivelse_5 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_6: material_beskrivelse_6 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_7: material_beskrivelse_7 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_8: material_beskrivelse_8 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_9: material_beskrivelse_9 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_10: material_beskrivelse_10 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_11: material_beskrivelse_11 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_12: material_beskrivelse_12 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_13: material_beskrivelse_13 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_14: material_beskrivelse_14 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_15: material_beskrivelse_15 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_16: material_beskrivelse_16 = (new StrSimple(r)).StringValue; break;
					case ELEM_MATERIAL_BESKRIVELSE_17: material_beskrivelse_17 = (new StrSimple(r)).StringValue; break;
				}
			}
		}

		/// <summary>
		/// Turns each non-empty field into a result value through addValue, in field order: a_1 to
		/// a_17, then b, c, d and e, then beskrivelse. Fields are only read, never cleared. For
		/// example, with material_a_1 = "steel" and every other field "", exactly one addValue call
		/// is made, with StrSimple("TMTDDA014", "steel").Result, and the latch is then set.
		/// </summary>
		public void PrepareForSave()
		{
			// The guard runs before any addValue, so a repeated call throws NotSupportedException
			// without adding any entries a second time.
			if (dataPreparedForSave)
				throw new NotSupportedException("The Material schema results can only be saved one time per schema being filled. Resolution: Create new Material schema and save the values to the newly created schema.");

			// The test reads the field while the value is passed through the property. Both refer
			// to one storage slot, so the value checked is the value saved.
			if (this.material_a_1 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_1, Material_a_1).Result);

			if (this.material_a_2 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_2, Material_a_2).Result);

			if (this.material_a_3 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_3, Material_a_3).Result);

			if (this.material_a_4 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_4, Material_a_4).Result);

			if (this.material_a_5 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_5, Material_a_5).Result);

			if (this.material_a_6 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_6, Material_a_6).Result);

			if (this.material_a_7 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_7, Material_a_7).Result);

			if (this.material_a_8 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_8, Material_a_8).Result);

			if (this.material_a_9 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_9, Material_a_9).Result);

			if (this.material_a_10 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_10, Material_a_10).Result);

			if (this.material_a_11 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_11, Material_a_11).Result);

			if (this.material_a_12 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_12, Material_a_12).Result);

			if (this.material_a_13 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_13, Material_a_13).Result);

			if (this.material_a_14 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_14, Material_a_14).Result);

			if (this.material_a_15 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_15, Material_a_15).Result);

			if (this.material_a_16 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_16, Material_a_16).Result);

			if (this.material_a_17 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_A_17, Material_a_17).Result);

			// The b group follows straight after a_17, so addValue receives entries grouped by
			// letter and in slot order within each group.
			if (this.material_b_1 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_1, Material_b_1).Result);

			if (this.material_b_2 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_2, Material_b_2).Result);

			if (this.material_b_3 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_3, Material_b_3).Result);

			if (this.material_b_4 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_4, Material_b_4).Result);

			if (this.material_b_5 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_5, Material_b_5).Result);

			if (this.material_b_6 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_6, Material_b_6).Result);

			if (this.material_b_7 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_7, Material_b_7).Result);

			if (this.material_b_8 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_8, Material_b_8).Result);

			if (this.material_b_9 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_9, Material_b_9).Result);

			if (this.material_b_10 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_10, Material_b_10).Result);

			if (this.material_b_11 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_11, Material_b_11).Result);

			if (this.material_b_12 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_12, Material_b_12).Result);

			if (this.material_b_13 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_13, Material_b_13).Result);

			if (this.material_b_14 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_14, Material_b_14).Result);

			if (this.material_b_15 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_15, Material_b_15).Result);

			if (this.material_b_16 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_16, Material_b_16).Result);

			if (this.material_b_17 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_B_17, Material_b_17).Result);

			// Group c is emitted in slot order 1 to 17, even though its codes jump from 052 to 091
			// between slots 13 and 14.
			if (this.material_c_1 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_1, Material_c_1).Result);

			if (this.material_c_2 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_2, Material_c_2).Result);

			if (this.material_c_3 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_3, Material_c_3).Result);

			if (this.material_c_4 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_4, Material_c_4).Result);

			if (this.material_c_5 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_5, Material_c_5).Result);

			if (this.material_c_6 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_6, Material_c_6).Result);

			if (this.material_c_7 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_7, Material_c_7).Result);

			if (this.material_c_8 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_8, Material_c_8).Result);

			if (this.material_c_9 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_9, Material_c_9).Result);

			if (this.material_c_10 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_10, Material_c_10).Result);

			if (this.material_c_11 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_11, Material_c_11).Result);

			if (this.material_c_12 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_12, Material_c_12).Result);

			if (this.material_c_13 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_13, Material_c_13).Result);

			if (this.material_c_14 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_14, Material_c_14).Result);

			if (this.material_c_15 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_15, Material_c_15).Result);

			if (this.material_c_16 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_16, Material_c_16).Result);

			if (this.material_c_17 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_C_17, Material_c_17).Result);

			// The d group uses the same test as every other block: only a field exactly equal to
			// "" is left out.
			if (this.material_d_1 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_1, Material_d_1).Result);

			if (this.material_d_2 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_2, Material_d_2).Result);

			if (this.material_d_3 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_3, Material_d_3).Result);

			if (this.material_d_4 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_4, Material_d_4).Result);

			if (this.material_d_5 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_5, Material_d_5).Result);

			if (this.material_d_6 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_6, Material_d_6).Result);

			if (this.material_d_7 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_7, Material_d_7).Result);

			if (this.material_d_8 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_8, Material_d_8).Result);

			if (this.material_d_9 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_9, Material_d_9).Result);

			if (this.material_d_10 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_10, Material_d_10).Result);

			if (this.material_d_11 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_11, Material_d_11).Result);

			if (this.material_d_12 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_12, Material_d_12).Result);

			if (this.material_d_13 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_13, Material_d_13).Result);

			if (this.material_d_14 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_14, Material_d_14).Result);

			if (this.material_d_15 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_15, Material_d_15).Result);

			if (this.material_d_16 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_16, Material_d_16).Result);

			if (this.material_d_17 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_D_17, Material_d_17).Result);

			// The e group is emitted before beskrivelse, matching the order in which the fields
			// are declared.
			if (this.material_e_1 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_1, Material_e_1).Result);

			if (this.material_e_2 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_2, Material_e_2).Result);

			if (this.material_e_3 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_3, Material_e_3).Result);

			if (this.material_e_4 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_4, Material_e_4).Result);

			if (this.material_e_5 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_5, Material_e_5).Result);

			if (this.material_e_6 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_6, Material_e_6).Result);

			if (this.material_e_7 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_7, Material_e_7).Result);

			if (this.material_e_8 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_8, Material_e_8).Result);

			if (this.material_e_9 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_9, Material_e_9).Result);

			if (this.material_e_10 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_10, Material_e_10).Result);

			if (this.material_e_11 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_11, Material_e_11).Result);

			if (this.material_e_12 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_12, Material_e_12).Result);

			if (this.material_e_13 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_13, Material_e_13).Result);

			if (this.material_e_14 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_14, Material_e_14).Result);

			if (this.material_e_15 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_15, Material_e_15).Result);

			if (this.material_e_16 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_16, Material_e_16).Result);

			if (this.material_e_17 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_E_17, Material_e_17).Result);

			// The beskrivelse group is emitted last, although its codes 001 to 013 are the lowest
			// in the table.
			if (this.material_beskrivelse_1 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_1, Material_beskrivelse_1).Result);

			if (this.material_beskrivelse_2 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_2, Material_beskrivelse_2).Result);

			if (this.material_beskrivelse_3 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_3, Material_beskrivelse_3).Result);

			if (this.material_beskrivelse_4 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_4, Material_beskrivelse_4).Result);

			if (this.material_beskrivelse_5 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_5, Material_beskrivelse_5).Result);

			if (this.material_beskrivelse_6 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_6, Material_beskrivelse_6).Result);

			if (this.material_beskrivelse_7 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_7, Material_beskrivelse_7).Result);

			if (this.material_beskrivelse_8 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_8, Material_beskrivelse_8).Result);

			if (this.material_beskrivelse_9 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_9, Material_beskrivelse_9).Result);

			if (this.material_beskrivelse_10 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_10, Material_beskrivelse_10).Result);

			if (this.material_beskrivelse_11 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_11, Material_beskrivelse_11).Result);

			if (this.material_beskrivelse_12 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_12, Material_beskrivelse_12).Result);

			if (this.material_beskrivelse_13 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_13, Material_beskrivelse_13).Result);

			if (this.material_beskrivelse_14 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_14, Material_beskrivelse_14).Result);

			if (this.material_beskrivelse_15 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_15, Material_beskrivelse_15).Result);

			if (this.material_beskrivelse_16 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_16, Material_beskrivelse_16).Result);

			// The final check. With all 102 fields non-empty, PrepareForSave makes 102 addValue
			// calls before setting the latch.
			if (this.material_beskrivelse_17 != "")
				this.addValue(new StrSimple(ELEM_MATERIAL_BESKRIVELSE_17, Material_beskrivelse_17).Result);

			// The latch is set only after every addValue has returned. If StrSimple or addValue
			// throws partway through, the flag stays false, and a repeated call starts again at
			// a_1, adding once more the entries that went through before the failure.
			dataPreparedForSave = true;
		}
	}
}
