namespace PrireRel.ObdeRa.Print.MailMerge
{
    partial class MailMergeTemplateSelectorUIP : PrireRel.ObdeRa.Framework.BaseUIP
    {



        #region Windows form designer support code



        public MailMergeTemplateSelectorUIP()

        {



            this.FunctionID = "F750";

            this.FunctionName = "Vælg skabelon";



        }



        #endregion Windows form designer support code

    }
}
