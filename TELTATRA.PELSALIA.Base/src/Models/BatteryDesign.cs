namespace TELTATRA.PELSALIA.Base.Models
{
    public enum BatteryDesign
    {
        /// <summary>
        /// ButtonCell is 0, so an unset field reads as ButtonCell, not Battery.
        /// </summary>
        ButtonCell = 0,
        SingleCell = 1,
        Battery = 2,
        /// <summary>
        /// Button cells in equipment have no limit per package.
        /// </summary>
        None = ButtonCell
    }
}
