using System.Globalization;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Journal.Parser.Model;

namespace PrireRel.CybeTor.Journal.UI.InputField
{
    /// <summary>
    /// Carries parsed journal text over to journal items: the code and location of an
    /// intervention, the drug and dosage of a material, and whether an item is the one a parsed
    /// line names.
    /// </summary>
    internal static class InputFieldHelper
    {
        /// <summary>
        /// False when the MedSpec names no material. A dosage amount may use a decimal comma.
        /// </summary>
        public static bool MapMatirial(MedSpec medSpec, ref MaterialItem material)
        {
            if (medSpec.MedMat == null)
            {
                return false;
            }
            material.SKSCode = medSpec.MedMat.GEPJCode;
            if (medSpec.Dosage != null)
            {
                material.DrugMeasure = double.Parse(medSpec.Dosage.Amount.Replace(",", "."), CultureInfo.InvariantCulture);
                material.DrugUnit = medSpec.Dosage.GEPJCode;
            }
            return true;
        }

        public static void MapInterventions(Intervention intervention, ref InterventionItem item)
        {
            item.SKSCode = intervention.GEPJCode;
            item.Location = GenericTextProcessor.getLocationReference(intervention.Location);
        }

        public static bool IsEqual(DiagnoseItem item, Diagnosis diagnosis)
        {
            return item.SKSCode == diagnosis.GEPJCode && item.Location.Equals(GenericTextProcessor.getLocationReference(diagnosis.Location));
        }

        public static bool IsEqual(InterventionItem item, Intervention intervention)
        {
            return item.SKSCode == intervention.GEPJCode && item.Location.Equals(GenericTextProcessor.getLocationReference(intervention.Location));
        }
    }
}
