/*
 * Lets criteria report whether they supersede another data object.
 */
namespace PrireRel.Data.Interfaces
{
    using PrireRel.Data;

    public interface ICriteriaComparison
    {
        bool Superseeds(DataObject E);
    }
}
