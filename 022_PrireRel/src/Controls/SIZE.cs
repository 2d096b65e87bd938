/*
 * A width and height pair stored as two int fields, cx and cy.
 */
namespace PrireRel.Controls
{
    public struct SIZE
    {
        public int cx;
        public int cy;
    }
}
