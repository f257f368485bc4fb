/*
 * Defines a logger for plain or formatted messages with an indent level.
 */
using System.Reflection.Emit;

namespace C1.Win.C1Ssrs
{
    public interface IReaderLog
    {
        void Log(string message);
        void Log(string format, params object[] args);
        int Indent { get; set; }
    }
}
