using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.Devices;

namespace DrameNexHelper.My
{
    /// <summary>
    /// The My.Application and My.Computer objects that Module1 uses, as the VB compiler would
    /// have supplied them: the command line and the file system.
    /// </summary>
    internal static class MyProject
    {
        static readonly ConsoleApplicationBase application = new ConsoleApplicationBase();
        static readonly Computer computer = new Computer();

        internal static ConsoleApplicationBase Application => application;
        internal static Computer Computer => computer;
    }
}
