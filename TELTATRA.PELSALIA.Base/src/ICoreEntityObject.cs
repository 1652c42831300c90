namespace TELTATRA.PELSALIA.Base
{
    /// <summary>
    /// Marks an entity of the core database: EntityObject reads and saves it through
    /// CoreDataContext, and Reload leaves it as it is. It has no members.
    /// </summary>
    public interface ICoreEntityObject
    {
    }
}
