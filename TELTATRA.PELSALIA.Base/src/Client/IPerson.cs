namespace TELTATRA.PELSALIA.Base.Client
{
    /// <summary>
    /// The contact data of a person, as forms bind it.
    /// </summary>
    public interface IPerson
    {
        string Title { get; set; }
        string Forename { get; set; }
        string Name { get; set; }
        string PhoneNumber { get; set; }
        string FaxNumber { get; set; }
        string EmailAddress { get; set; }

        /// <summary>
        /// Title and name, then the numbers and the e-mail address, one a line.
        /// </summary>
        string FullPersonData { get; }
    }
}
