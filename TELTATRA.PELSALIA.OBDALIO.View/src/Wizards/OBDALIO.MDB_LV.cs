namespace TELTATRA.PELSALIA.OBDALIO.View.Wizards {
    
    
    /// <summary>
    /// Setup mode enum.
    /// </summary>
    public enum SetupMode {
        
        /// <summary>
        /// Wizard sets up a fresh installation.
        /// </summary>
        NewInstallation,
        
        /// <summary>
        /// Wizard replaces the licence of an existing installation.
        /// </summary>
        ChangeLicense,

        /// <summary>
        /// First start of the program: the same as a fresh installation.
        /// </summary>
        FirstLaunch = NewInstallation,

        /// <summary>
        /// Installation on first start (SimplyShipping): the same as a fresh installation.
        /// </summary>
        Installation = NewInstallation,

        /// <summary>
        /// Activation of a paid licence (SimplyShipping): the same as replacing the licence.
        /// </summary>
        ActivateLicense = ChangeLicense,
    }
}
