// Stand-in for Environment.ProcessPath of .NET 6 and later, which net48 lacks.
using System.Reflection;

internal static class EnvironmentStub
{
    extension(Environment)
    {
        /// <summary>The path of the running program's .exe. Under Mono the process itself is mono,
        /// so the entry assembly is asked, not the process.</summary>
        public static string? ProcessPath => Assembly.GetEntryAssembly()?.Location;
    }
}
