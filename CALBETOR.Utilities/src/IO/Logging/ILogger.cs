namespace CALBETOR.Utilities.IO.Logging
{
    public interface ILogger
    {
        /// <summary>
        /// The name each entry is labelled with.
        /// </summary>
        string Module { get; set; }

        void Trace(string format, params object[] args);
    }
}
