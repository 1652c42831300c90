namespace TELTATRA.PELSALIA.Base
{
    /// <summary>
    /// Marks an entity whose whole table EntityObject loads once and then filters in memory. It has
    /// no members.
    /// </summary>
    public interface IPreloadEntities
    {
    }
}
