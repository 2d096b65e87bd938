using System;

using PrireRel.CybeTor.Journal.BM.Health;
using PrireRel.CybeTor.Journal.BM.MaterialSchema;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Orto;
using PrireRel.CybeTor.Journal.BM.OrtoVisitation;
using PrireRel.CybeTor.Journal.BM.SCOR;
using PrireRel.CybeTor.Journal.BM.Trauma;

namespace PrireRel.CybeTor.Journal.BM
{
	/// <summary>
	/// Makes the schema result item that belongs to a result code. Codes of no schema give null,
	/// so the ContinuationBusinessManager makes a plain ResultItem for them.
	/// </summary>
	public class ResultItemFactory : IResultItemFactory
	{
		public ResultItem createResultItem(String SKSCode)
		{
			switch (SKSCode)
			{
				case "TMTDA":
					return new HealthSchemaDataObject();
				case "TMTDC":
					return new OrtoSchemaDataObject();
				case "TMTDD":
					return new MaterialSchemaDataObject();
				case "TMTDE":
					return new SCORSchemaDataObject();
				case "TMTDF":
					return new OrtoVisitationSchemaDataObject();
				case "TMTDBA":
					return new TraumaSchemaDataObject();
				case "TMTDBC":
					return new TraumaSchemaControlDataObject();
				case "TMTDIA":
					return new LORVAFENTraumaSchemaDataObject();
				case "TMTDIC":
					return new LORVAFENTraumaSchemaRecordDataObject();
				case "TMTDIE":
					return new LORVAFENTraumaSchemaControlDataObject();
				default:
					return null;
			}
		}
	}
}
