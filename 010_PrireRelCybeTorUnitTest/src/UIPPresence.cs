/*
 * Asserts that the module manager has each listed module key registered, and pairs each key with a
 * message naming the UI part expected under it.
 */
using NUnit.Framework;

using PrireRel;
using PrireRel.Framework;

namespace PrireRel.CybeTor.UnitTest
{
	/// <summary>
	/// Summary description for UIPPresence.
	/// </summary>
	[TestFixture]
	internal class UIPPresence: BaseUnitTest
	{
		#region Test methods
		[Test]
		public void All() 
			{
				// The test registers nothing itself, so each key must already be known when it
				// runs. The first missing key stops the test with its message.
				Assert.IsTrue(ModuleManager.HasModule("M14"), "MaterialListUIP is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M18"), "DiagnosePropertiesUIP is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M71"), "JournalPhrasesUIP is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M71_1"), "EditPhraseUIP is missing!");
                Assert.IsTrue(ModuleManager.HasModule("M71_A"), "PhrasesCategoryUIP is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M72"), "DictionaryUIP is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M567"), "SchemaDetailsUIP is missing");
				Assert.IsTrue(ModuleManager.HasModule("M710"), "ReferralsCardUIP is missing");
				Assert.IsTrue(ModuleManager.HasModule("M4008"), "dynamic schema uip is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M160D"), "Magistral 1 uip is missing!");
				Assert.IsTrue(ModuleManager.HasModule("M160E"), "Magistral 2 uip is missing!");
			}
		#endregion
	}
}
