namespace C1.Win.C1Ssrs.RplReader
{
    /// <summary>
    /// <see cref="RplReader"/> exception.
    /// </summary>
    public class RplParsingException : ReaderException
    {
        /// <summary>
        /// Constructor. 
        /// </summary>
        public RplParsingException()
            : base("Invalid RPL stream")
        {
        }

        /// <summary>
        /// Constructor. 
        /// </summary>
        public RplParsingException(string message)
            : base(message)
        {
        }

        /// <summary>
        /// Constructor. 
        /// </summary>
        public RplParsingException(string message, params object[] args)
            : base(string.Format(message, args))
        {
        }
    }
}
