/*
 * Starts the program on a single-threaded apartment thread by calling Unit.Project1.
 */
namespace Project1
{
    static class Program
    {
        [System.STAThread]
        static void Main()
        {
            Unit.Project1();
        }
    }
}
