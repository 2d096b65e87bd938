/*
 * Answer options. undetermined is 0, so it is the default value of choices.
 */
namespace PrireRel.ObdeRa.Framework
{
    public enum choices
    {
        undetermined,
        yes,
        no,
        dontknow,
        other
    }
}
