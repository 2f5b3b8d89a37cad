using System.Runtime.CompilerServices;
using Mastermind.Engine;
using Mastermind.Ui;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Method)]
    internal sealed class ModuleInitializerAttribute : Attribute { }
}

namespace Mastermind.Tests
{
    internal static class Setup
    {
        /// <summary>Instellingen keeps its file in the user's application data folder, which Mono
        /// takes from XDG_CONFIG_HOME: a folder beside the tests, set before the class is first used.</summary>
        public static readonly string Map = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "appdata");

        public static string Bestand => Path.Combine(Map, "Mastermind", "instellingen.txt");

        /// <summary>No settings file, and every choice back at the value it has when there is none.</summary>
        public static void Herstel()
        {
            if (File.Exists(Bestand)) File.Delete(Bestand);
            Taal.Engels = true;
            Instellingen.Schaal = 0;
            Instellingen.Geluid = true;
            Instellingen.Tekening = Tekenwijze.Gerekend;
            Plaatjes.Wijze = Tekenwijze.Gerekend;
        }

        [ModuleInitializer]
        internal static void Init() => Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Map);
    }
}
