namespace PrireRel.ObdeRa.MedCom.UI.Messages
{
    /// <summary>
    /// One item of a bound combo box: the value under Id (the ValueMember) and the shown Text
    /// (the DisplayMember).
    /// </summary>
    internal class ComboItem<TId, TText>
    {
        public TId Id { get; private set; }

        public TText Text { get; private set; }

        public ComboItem(TId id, TText text)
        {
            Id = id;
            Text = text;
        }
    }
}
