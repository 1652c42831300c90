namespace TELTATRA.PELSALIA.Services
{
    /// <summary>
    /// Small string helpers.
    /// </summary>
    public static class StringHandler
    {
        /// <summary>
        /// The last character, e.g. 'S' for "1.4S"; a space for null or an empty text.
        /// </summary>
        public static char GetLastChar(string Text)
        {
            return string.IsNullOrEmpty(Text) ? ' ' : Text[Text.Length - 1];
        }
    }
}
