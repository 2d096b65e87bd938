namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// One item of a bound combo box: the value under Id (the ValueMember) and the shown Text
    /// (the DisplayMember).
    /// </summary>
    internal class d<TId, TText>
    {
        public TId Id { get; private set; }

        public TText Text { get; private set; }

        public d(TId id, TText text)
        {
            Id = id;
            Text = text;
        }
    }
}
