/*
 * Read-only view of an exported row: its invoice, transaction and reference numbers and its text
 * form.
 */
namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Base
{
    public interface IRow
    {        
        int InvoiceId
        {
            get;
        }

        int TransactionId
        {
            get;
        }

        int ReferenceNumber
        {
            get;
        }

        string ToString();
    }
}
