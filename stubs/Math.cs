// Stand-in for Math.Clamp(int, int, int) of .NET Core 2.0 and later, which net48 lacks.
internal static class MathStub
{
    extension(Math)
    {
        /// <summary>The value, raised to min or lowered to max when it lies outside them.</summary>
        public static int Clamp(int value, int min, int max) => value < min ? min : value > max ? max : value;
    }
}
