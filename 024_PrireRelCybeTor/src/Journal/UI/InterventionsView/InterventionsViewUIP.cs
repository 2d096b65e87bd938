using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Journal.UI.InterventionsView
{
    /// <summary>
    /// The phases view (M51_B) as a view embedded in another screen under M51_B1, as the
    /// orthodontic overview (M10300) launches it: like the diagnoses view M51_A1 over M51_A, it
    /// takes the list's column setup from the "LV.ConfigName" argument.
    /// </summary>
    public class InterventionsViewUIP : InterventionsUIP
    {
        public InterventionsViewUIP()
        {
            FunctionID = "M51_B1";
            FunctionName = "InterventionsViewUIP";
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);
            if (args.Contains("LV.ConfigName"))
            {
                ctrl.listViewPhases.ConfigName = args["LV.ConfigName"].ToString();
            }
            ctrl.listViewPhases.LoadColumnConfig();
        }
    }
}
