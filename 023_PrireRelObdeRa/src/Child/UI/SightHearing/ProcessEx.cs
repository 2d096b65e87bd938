using System;
using System.Diagnostics;
using System.Threading.Tasks;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    /// <summary>
    /// A started outside program that can be awaited.
    /// </summary>
    internal class ProcessEx : IDisposable
    {
        private readonly Process process;
        private readonly TaskCompletionSource<bool> exited = new TaskCompletionSource<bool>();

        private ProcessEx(Process process)
        {
            this.process = process;
        }

        /// <summary>
        /// Starts the program on a worker thread; the task ends once it has started.
        /// </summary>
        public static Task<ProcessEx> StartAsync(ProcessStartInfo startInfo)
        {
            return Task.Run(() =>
            {
                Process process = new Process();
                process.StartInfo = startInfo;
                process.EnableRaisingEvents = true;
                ProcessEx processEx = new ProcessEx(process);
                process.Exited += (sender, e) => processEx.exited.TrySetResult(true);
                process.Start();
                if (process.HasExited)
                    processEx.exited.TrySetResult(true);
                return processEx;
            });
        }

        /// <summary>
        /// Waits at most the given time; true when the program has exited.
        /// </summary>
        public async Task<bool> WaitForExitAsync(TimeSpan timeout)
        {
            Task finished = await Task.WhenAny(exited.Task, Task.Delay(timeout));
            return finished == exited.Task;
        }

        public void Dispose()
        {
            process.Dispose();
        }
    }
}
