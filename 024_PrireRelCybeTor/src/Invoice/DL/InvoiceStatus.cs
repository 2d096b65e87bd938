namespace PrireRel.CybeTor.Invoice.DL
{
    /// <summary>
    /// Stored as numbers; gaps of 100 leave room between states, and existing values must not
    /// change.
    /// </summary>
    public enum InvoiceStatus
    {
        draft = 100,	//Fakturaen er i status draft og dermed behandlingen udført
        proposal = 200,		//Fakturaen er overført til tilskudsbase og venter på dentistens godkendelse
        invoiceSent = 300,	//Fakturaen er afsendt og afventer indbetaling
        invoicePaid = 400,	//Fakturaen er indbetalt
        invoiceCancelled = 500,//Fakturaen er elér blevet slettet
        regretInvoice = 600,   //Fakturaen er blevet fortrudt
        copied = 700           //Fakturaen er blevet kopieret
    }
}
