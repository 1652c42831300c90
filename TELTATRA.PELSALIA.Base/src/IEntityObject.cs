namespace TELTATRA.PELSALIA.Base
{
    public interface IEntityObject
    {
        #region Variables

        /// <summary>
        /// Only a getter is exposed, so holders of this interface cannot reassign the key.
        /// </summary>
        int ID { get; }

        #endregion

        #region Methods

        /// <summary>
        /// Marks the instance for removing on submitting changes in the registered datacontext
        /// </summary>
        void Remove();
        #endregion
    }
}
