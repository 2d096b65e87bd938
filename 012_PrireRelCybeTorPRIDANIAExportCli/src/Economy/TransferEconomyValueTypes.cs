/*
 * Enums for padding side, transfer type and debit/credit direction.
 */
namespace PrireRel.CybeTor.PRIDANIA.Export.Client.Economy
{
    public enum ZeroPadding { Right, Left, None }
    public enum TransferType { InternalAccount, NemKonto }
    public enum TransferAction { Debet, Kredit }
}
