// Stand-in for the Windows service manager: services registered in the (Mono) registry, run as processes.
using System.Diagnostics;
using System.IO;
using System.Threading;
using Microsoft.Win32;

namespace System.ServiceProcess
{
    public enum ServiceControllerStatus
    {
        Stopped = 1, StartPending = 2, StopPending = 3, Running = 4,
        ContinuePending = 5, PausePending = 6, Paused = 7
    }

    public class ServiceController
    {
        private readonly string name;
        private ServiceControllerStatus? status;

        public ServiceController(string name)
        {
            this.name = name;
        }

        // Running while a process runs with the registered ImagePath in its command line.
        public ServiceControllerStatus Status
        {
            get
            {
                // Only Stopped or Running ever come out of this stub, unlike the .NET class, which
                // also reports the pending and paused states that the service manager gives.
                if (status == null)
                    status = FindProcess(ImagePath()) != 0 ? ServiceControllerStatus.Running : ServiceControllerStatus.Stopped;
                return status.Value;
            }
        }

        public void Refresh()
        {
            status = null;
        }

        // Runs the registered .NET exe with mono in its own folder, in its own session so it outlives the caller.
        public void Start()
        {
            string exe = ImagePath();
            if (FindProcess(exe) != 0)
                throw new InvalidOperationException("Cannot start service " + name + " on computer '.'.");
            ProcessStartInfo info = new ProcessStartInfo("setsid", "mono \"" + exe + "\"");
            info.UseShellExecute = false;
            info.WorkingDirectory = Path.GetDirectoryName(exe);
            Process.Start(info).Dispose();
            status = null;
        }

        public void Stop()
        {
            int pid = FindProcess(ImagePath());
            if (pid == 0)
                throw new InvalidOperationException("Cannot stop " + name + " service on computer '.'.");
            // The process is killed at once, whereas the .NET class asks the service manager to
            // stop the service and lets it shut down on its own.
            Process.GetProcessById(pid).Kill();
            status = null;
        }

        public void WaitForStatus(ServiceControllerStatus desiredStatus)
        {
            WaitForStatus(desiredStatus, TimeSpan.MaxValue);
        }

        public void WaitForStatus(ServiceControllerStatus desiredStatus, TimeSpan timeout)
        {
            Stopwatch watch = Stopwatch.StartNew();
            while (true)
            {
                Refresh();
                if (Status == desiredStatus)
                    return;
                if (watch.Elapsed > timeout)
                    throw new TimeoutException("Time out has expired and the operation has not been completed.");
                Thread.Sleep(250);
            }
        }

        // The ImagePath of the service whose key name or DisplayName is the given name, with / for \.
        private string ImagePath()
        {
            using (RegistryKey services = Registry.LocalMachine.OpenSubKey(@"SYSTEM\CurrentControlSet\Services"))
                if (services != null)
                    foreach (string key in services.GetSubKeyNames())
                        using (RegistryKey service = services.OpenSubKey(key))
                            if (string.Equals(key, name, StringComparison.OrdinalIgnoreCase)
                                || string.Equals(service.GetValue("DisplayName") as string, name, StringComparison.OrdinalIgnoreCase))
                                return ((string)service.GetValue("ImagePath")).Trim('"').Replace('\\', '/');
            throw new InvalidOperationException("Cannot open " + name + " service on computer '.'.");
        }

        // The id of a process with the exe among its command line arguments, or 0.
        private static int FindProcess(string exe)
        {
            foreach (string dir in Directory.GetDirectories("/proc"))
            {
                int pid;
                if (!int.TryParse(Path.GetFileName(dir), out pid))
                    continue;
                try
                {
                    foreach (string arg in File.ReadAllText(dir + "/cmdline").Split('\0'))
                        if (arg.Replace('\\', '/') == exe)
                            return pid;
                }
                catch (IOException) { }
                catch (UnauthorizedAccessException) { }
            }
            return 0;
        }
    }
}
