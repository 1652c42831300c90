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
    }
}
