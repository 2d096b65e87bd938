/*
 * Signature for reporting an added status item; the delegate is named StatusAdded.
 */
namespace PrireRel.CybeTor.Journal.BM.Model
{
    public delegate void StatusAdded(BaseStatusItem item);
}
