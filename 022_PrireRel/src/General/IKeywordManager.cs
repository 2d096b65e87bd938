/*
 * Returns a string value for a keyword, given some text.
 */
namespace PrireRel.General
{
    public interface IKeywordManager
    {
        string GetKeyWordItemValue(string keyword, string text);
    }
}
