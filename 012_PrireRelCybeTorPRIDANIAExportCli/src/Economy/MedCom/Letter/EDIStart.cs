/*
 * Builds the opening segments of a RUC03 letter from string values a caller sets one by one.
 * ToString checks the values, then writes the segments in a fixed order, each ended by an
 * apostrophe and a newline. RUC03 places this text before the bills.
 */
using System;
using System.Text;

namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy.MedCom.Letter
{
    /// <summary>
    /// Opens the envelope with UNB and the letter with UNH and ten header segments; with UNT that
    /// makes the twelve segments MedComTask adds to the bills' count. UNB and UNH have the form
    /// that MedComReceiptParser reads back. Every value must be set, or ToString throws.
    /// </summary>
    class EDIStart
    {
        /// <summary>
        /// Every field starts as null, so a value the caller forgets is caught by the check in
        /// ToString instead of printing as an empty element.
        /// </summary>
        string uNOC = null;
        string afsLok = null;
        string modtLok = null;
        string kuvSendtDato = null;
        string kuvSendtKl = null;
        string kuvertNr = null;
        string kUVKVIT = null;
        string brevNr = null;
        string mEDRUC = null;
        string vERSION = null;
        string brvStat = null;
        string rEGN0002 = null;
        string brevDannetTid = null;
        string afregnuge = null;
        string antalregninger7 = null;
        string totalbeloebregning8 = null;
        string ydernummer4 = null;
        string vagtomraade10 = null;
        string speciale6 = null;
        string modtamt = null;

        /// <summary>
        /// The properties only store and return; no value is trimmed, padded or formatted, so each
        /// must already be in the form its segment needs.
        /// </summary>
        public string UNOC
        {
            get { return uNOC; }
            set { uNOC = value; }
        }

        public string AfsLok
        {
            get { return afsLok; }
            set { afsLok = value; }
        }

        public string ModtLok
        {
            get { return modtLok; }
            set { modtLok = value; }
        }

        public string KuvSendtDato
        {
            get { return kuvSendtDato; }
            set { kuvSendtDato = value; }
        }

        public string KuvSendtKl
        {
            get { return kuvSendtKl; }
            set { kuvSendtKl = value; }
        }

        public string KuvertNr
        {
            get { return kuvertNr; }
            set { kuvertNr = value; }
        }

        public string KUVKVIT
        {
            get { return kUVKVIT; }
            set { kUVKVIT = value; }
        }

        public string BrevNr
        {
            get { return brevNr; }
            set { brevNr = value; }
        }

        public string MEDRUC
        {
            get { return mEDRUC; }
            set { mEDRUC = value; }
        }

        public string VERSION
        {
            get { return vERSION; }
            set { vERSION = value; }
        }

        public string BrvStat
        {
            get { return brvStat; }
            set { brvStat = value; }
        }

        public string REGN0002
        {
            get { return rEGN0002; }
            set { rEGN0002 = value; }
        }

        public string BrevDannetTid
        {
            get { return brevDannetTid; }
            set { brevDannetTid = value; }
        }

        public string Afregnuge
        {
            get { return afregnuge; }
            set { afregnuge = value; }
        }

        public string Antalregninger7
        {
            get { return antalregninger7; }
            set { antalregninger7 = value; }
        }

        public string Totalbeloebregning8
        {
            get { return totalbeloebregning8; }
            set { totalbeloebregning8 = value; }
        }

        public string Ydernummer4
        {
            get { return ydernummer4; }
            set { ydernummer4 = value; }
        }

        public string Vagtomraade10
        {
            get { return vagtomraade10; }
            set { vagtomraade10 = value; }
        }

        public string Speciale6
        {
            get { return speciale6; }
            set { speciale6 = value; }
        }

        public string Modtamt
        {
            get { return modtamt; }
            set { modtamt = value; }
        }

        public override string ToString()
        {
            // The check runs before anything is built, so a missing value gives no half-written
            // header.
            EDIHelper.HaltOnNullStringProperties(this.GetType(), this);

            StringBuilder sb = new StringBuilder();
            // The envelope: sender and receiver location numbers, when it was sent, its number,
            // and whether a receipt is asked for.
            sb.Append("UNB+" + uNOC + ":3+" + afsLok + ":14+" + modtLok + ":14+" + kuvSendtDato + ":" + kuvSendtKl + "+" + kuvertNr + "++++" + kUVKVIT + "\'");
            sb.Append(Environment.NewLine);
            // brevNr is the message reference, and BGM below repeats it, so both always carry the
            // same value; mEDRUC and vERSION frame the fixed D:93A:UN part of the message
            // identifier.
            sb.Append("UNH+" + brevNr + "+" + mEDRUC + ":D:93A:UN:" + vERSION + "\'");
            sb.Append(Environment.NewLine);
            // The trailing 9 is a fixed element, not taken from any property.
            sb.Append("BGM+" + brvStat + "+" + brevNr + "+9\'");
            sb.Append(Environment.NewLine);
            sb.Append("RFF+REG:" + rEGN0002 + "\'");
            sb.Append(Environment.NewLine);
            // Each DTM gives the value and then a format qualifier, 203 here and 616 in the next,
            // so the value strings must already be written in the format that qualifier names.
            sb.Append("DTM+137:" + brevDannetTid + ":203\'");
            sb.Append(Environment.NewLine);
            sb.Append("DTM+ZAF:" + afregnuge + ":616\'");
            sb.Append(Environment.NewLine);
            // antalregninger7 and totalbeloebregning8 are copied as given; nothing here checks
            // them against the bills that follow.
            sb.Append("QTY+REG:" + antalregninger7 + "\'");
            sb.Append(Environment.NewLine);
            sb.Append("MOA+REG:" + totalbeloebregning8 + "\'");
            sb.Append(Environment.NewLine);
            // Values are inserted without release characters, so none may contain +, :, ' or ?, or
            // the segment splits in the wrong place.
            sb.Append("PNA+SU+" + ydernummer4 + ":YNR\'");
            sb.Append(Environment.NewLine);
            sb.Append("RFF+VAG:" + vagtomraade10 + "\'");
            sb.Append(Environment.NewLine);
            sb.Append("ATT+SPE+" + speciale6 + "\'");
            sb.Append(Environment.NewLine);
            // The last header segment also ends with a newline, so the bills' text can be appended
            // straight after.
            sb.Append("PNA+RCV+" + modtamt + ":AMT\'");
            sb.Append(Environment.NewLine);

            return sb.ToString();
        }
    }
}
