namespace TELTATRA.PELSALIA.Base.Client
{
    public enum PackageState
    {
        /// <summary>
        /// InnerPacking is 0, so an unset PackageState reads as InnerPacking.
        /// </summary>
        InnerPacking = 0,
        SinglePacking = 1,
        CompositePacking = 2,
        AllPackedInOne = 3,
        Overpack = 4,
        /// <summary>
        /// A packaging whose type text is printed as written; no item is given this state.
        /// </summary>
        Normal = 5
    }
}
