using TELTATRA.PELSALIA.Base.Client;

namespace TELTATRA.PELSALIA.Base.DocumentCreation
{
    /// <summary>
    /// Bounds on the package state for printed limits and labels. Up to DangerousGoodLabelFree a
    /// packing carries its own limits per package (an article set takes them from its first
    /// child); an overpack has none.
    /// </summary>
    public static class PrintableQuantityState
    {
        public const PackageState DangerousGoodLabelFree = PackageState.AllPackedInOne;
    }
}
