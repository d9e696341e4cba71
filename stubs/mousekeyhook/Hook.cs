// Stand-in for the MouseKeyHook library (not served by any registry here). screen.cs imports its
// namespace and calls none of its members, so it holds only the namespace's entry class.
namespace Gma.System.MouseKeyHook
{
    public static class Hook
    {
    }
}
