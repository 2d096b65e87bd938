/*
 * Pairs one medication with its optional dose. ToString puts the dose first: amount 2 and unit ml
 * before id X give "2 ml X".
 */
using System;

namespace PrireRel.Journal.Parser.Model
{
	/**
	 * One medication of a medication list, with its optional dose.
	 */
	public class MedSpec
	{
		private MedDosage dosage;

		private MedMaterial medMat;

		public MedSpec()
		{
		}

		public MedDosage Dosage
		{
			get
			{
				return dosage;
			}
			set
			{
				dosage = value;
			}
		}

		public MedMaterial MedMat
		{
			get
			{
				return medMat;
			}
			set
			{
				medMat = value;
			}
		}

		public override String ToString()
		{
			// A null part is left out, together with its space.
			String dose = (dosage == null ? "" : dosage.ToString() + " ");
			return dose + (medMat == null ? "" : medMat.ToString());
		}
	}
}
