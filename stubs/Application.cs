// Stand-in for Application.SetHighDpiMode and HighDpiMode of Windows Forms on .NET Core 3.0 and
// later, which net48 and Mono lack.
namespace System.Windows.Forms
{
    internal enum HighDpiMode
    {
        PerMonitorV2,
    }
}

internal static class ApplicationStub
{
    extension(System.Windows.Forms.Application)
    {
        /// <summary>Mono has no dpi-awareness modes, so nothing changes and the result says so.</summary>
        public static bool SetHighDpiMode(System.Windows.Forms.HighDpiMode highDpiMode) => false;
    }
}
