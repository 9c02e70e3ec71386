namespace Prinevia.Common.Business
{
    // 024 imports this namespace; it holds no members of its own.
    internal static class NamespaceMarker
    {
    }
}
