namespace PrireRel.Interfaces
{
    /// <summary>
    /// Base interface for all entities
    /// </summary>
    public interface IEntity
    {
        /// <summary>
        /// Read together with EntityType, because ids of different kinds of entity can overlap.
        /// </summary>
        int EntityId { get; }

        EntityType EntityType { get; }
    }
}
