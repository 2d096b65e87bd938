/*
 * A control that offers a div name and an HTML rendering written into a StringBuilder.
 */
namespace PrireRel.Controls.Interfaces
{
    using System.Text;

    public interface IPrintableControl
    {
        string DivName();

        object AsHtml(StringBuilder sb);
    }
}
