/*
 * A worker thread posts five progress steps through the static members of SharedVariables, setting
 * the message before the value and raising CalculationEnded last. The main thread polls every 10
 * ms and prints each new value it sees.
 */
using System;
using System.Threading;
using gridgen;

/// <summary>A worker reports its progress through SharedVariables; the main thread reads it.</summary>
class GridgenExample
{
    static void Main()
    {
        var worker = new Thread(() =>
        {
            for (int row = 1; row <= 5; row++)
            {
                Thread.Sleep(100);
                SharedVariables.ProgressMessage = "row " + row + " of 5";
                SharedVariables.ProgressValue = row * 20;
            }
            SharedVariables.CalculationEnded = true;
        });
        worker.Start();
        int seen = -1;
        // The loop keeps polling after CalculationEnded until the last value has been printed.
        // This keeps the final 100 from being lost when the flag and that value are first seen in
        // the same poll.
        while (!SharedVariables.CalculationEnded || seen != SharedVariables.ProgressValue)
        {
            if (seen != SharedVariables.ProgressValue)
            {
                seen = SharedVariables.ProgressValue;
                Console.WriteLine(seen + "% " + SharedVariables.ProgressMessage);
            }
            Thread.Sleep(10);
        }
        worker.Join();
    }
}
