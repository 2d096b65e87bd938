// Stands in for antlr.collections.AST of the ANTLR 2 runtime, the syntax tree node interface.
// The journal parser builds no trees and names it only in a using alias, so it has no members.
namespace antlr.collections
{
    public interface AST
    {
    }
}
