namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// Three outcomes of setting a value; zero means it could not be set.
    /// </summary>
    public enum SetResult
    {
        CouldNotSet = 0,
        HasSetSpecific = 1,
        HasOptions = 2
    }
}
