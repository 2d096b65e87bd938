// Stands in for the GLVCommon enumerations of the GlacialList control (GlacialComponents): how a
// column sorts and in which direction.
namespace GlacialComponents.Controls.GLVCommon
{
    public enum GSortDirectionTypes
    {
        None,
        Ascending,
        Descending
    }

    // None leaves the rows in the order they were added; String orders them by the cell text.
    public enum SortTypes
    {
        None,
        String
    }

    // How two cell texts compare when sorting: ignoring case or minding it.
    public enum ItemComparerTypes
    {
        ByText,
        ByTextCaseSensitive
    }
}
