/*
 * Holds the display names of the growth charts as string constants. Each generator's getName
 * returns one of them, and the reference-line provider writes that name into its log and error
 * messages. Editing a value therefore changes what is shown and logged for that chart, and the
 * matching generator picks up the new text.
 */
namespace PrireRel.ObdeRa.Child.UI.GrowthChart.ChartGenerators {
    public class Constants {
        public const string BMIOverAge0To5 = "BMI/Alder (0-5 år)";
        public const string BMIOverAge5To18 = "BMI/Alder (5-18 år)";
        public const string WeightOverHeight0To6Months = "Vægt/Højde (0-1/2 år)";
        public const string WeightOverHeight0To2 = "Vægt/Højde (0-2 år)";
        public const string WeightOverHeight0To5 = "Vægt/Højde (0-5 år)";
        /// <summary>
        /// The labels of the weeks-based charts give their range in weeks, while the others give it
        /// in years.
        /// </summary>
        public const string HeightOverAge24to42Weeks = "Højde/Alder Præ. (24-42 uger)";
        public const string HeightOverAge0To6Months = "Højde/Alder(0-1/2 år)";
        public const string HeightOverAge0To2 = "Højde/Alder (0-2 år)";
        public const string HeightOverAge0To5 = "Højde/Alder (0-5 år)";
        public const string HeightOverAge5To18 = "Højde/Alder (5-18 år)";
        public const string WeightOverAge24To42Weeks = "Vægt/Alder Præ. (24-42 uger)";
        public const string WeightOverAge0To6Months = "Vægt/Alder (0-1/2 år)";
        public const string WeightOverAge0To2 = "Vægt/Alder (0-2 år)";
        public const string WeightOverAge0To5 = "Vægt/Alder (0-5 år)";
        public const string WeightOverAge5To18 = "Vægt/Alder (5-18 år)";
        public const string HeadOverAge24To42Weeks = "Hoved/Alder Præ. (24-42 uger)";
        public const string HeadOverAge0To2 = "Hoved/Alder (0-2 år)";
    }
}
