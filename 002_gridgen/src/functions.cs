/*
 * Declares an empty class and a set of static fields for calculation completion and progress, with
 * one copy shared across the program.
 */
namespace gridgen
{
    public class functions
    {
        public functions()
        {

        }
    }

    public class SharedVariables
    {
        public static bool CalculationEnded;
        public static int ProgressValue;
        /// <summary>
        /// As a static string, this is null until something assigns it.
        /// </summary>
        public static string ProgressMessage;

        public SharedVariables() {}
    }
}
