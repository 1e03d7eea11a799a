using System;
using System.Diagnostics;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true, MaxParallelThreads = 1)]

namespace Backend.Tests
{
    /// <summary>
    /// A server from Debian's packages on 127.0.0.1, started for one test and stopped after it.
    /// </summary>
    public class LocalServer : IDisposable
    {
        private readonly Process proc;
        private readonly StringBuilder output = new StringBuilder();

        public LocalServer(string args, int port)
        {
            var psi = new ProcessStartInfo("/usr/bin/python3", args)
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true
            };
            psi.EnvironmentVariables["PYTHONUNBUFFERED"] = "1";
            proc = new Process { StartInfo = psi };
            proc.OutputDataReceived += (s, e) => { lock (output) output.AppendLine(e.Data); };
            proc.ErrorDataReceived += (s, e) => { lock (output) output.AppendLine(e.Data); };
            proc.Start();
            proc.BeginOutputReadLine();
            proc.BeginErrorReadLine();
            for (int i = 0; i < 100; i++)
            {
                try
                {
                    new TcpClient("127.0.0.1", port).Close();
                    return;
                }
                catch (SocketException)
                {
                    Thread.Sleep(100);
                }
            }
            Dispose();
            throw new InvalidOperationException("server did not start: " + Output);
        }

        public static LocalServer Smtp()
        {
            return new LocalServer("-m aiosmtpd -n -l 127.0.0.1:25", 25);
        }

        public static LocalServer Ftp(string dir)
        {
            return new LocalServer("-m pyftpdlib -i 127.0.0.1 -p 2121 -u mailer -P secret -d " + dir + " -w", 2121);
        }

        public string Output
        {
            get { lock (output) return output.ToString(); }
        }

        /// <summary>
        /// Waits until the output holds text count times, and returns the output.
        /// </summary>
        public string WaitFor(string text, int count)
        {
            for (int i = 0; i < 200 && Occurrences(Output, text) < count; i++)
            {
                Thread.Sleep(100);
            }
            return Output;
        }

        public static int Occurrences(string s, string text)
        {
            return (s.Length - s.Replace(text, "").Length) / text.Length;
        }

        public void Dispose()
        {
            try { proc.Kill(); proc.WaitForExit(5000); } catch (InvalidOperationException) { }
        }
    }

    /// <summary>
    /// The folders and settings files of the programs under the HOME of the test run.
    /// </summary>
    public static class Home
    {
        public static string Personal = Environment.GetFolderPath(Environment.SpecialFolder.Personal);
        public static string Config = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "caldaRel", "caldaRelMailer");

        public static void WriteSettings(string name, params string[] lines)
        {
            Directory.CreateDirectory(Config);
            File.WriteAllLines(Path.Combine(Config, name), lines);
        }

        /// <summary>
        /// Account 1 points at the SMTP server on 127.0.0.1.
        /// </summary>
        public static void LocalMailServer()
        {
            WriteSettings("MailServers.ini", "1~127.0.0.1~25~mailer~secret~news@example.com");
        }

        /// <summary>
        /// Runs the installer's custom action the way the setup does, through installutil. Mono
        /// now and then aborts its timer thread mid-sort as installutil exits, after the commit
        /// (seen here): that run fails, and the install is run once more, as a reinstall.
        /// </summary>
        public static void Install()
        {
            var psi = new ProcessStartInfo("mono", "/usr/lib/mono/4.5/installutil.exe imfrsetup.dll")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            };
            for (int run = 1; ; run++)
            {
                using (var p = Process.Start(psi))
                {
                    string output = p.StandardOutput.ReadToEnd();
                    p.WaitForExit();
                    if (p.ExitCode == 0 || run == 2)
                    {
                        Assert.True(p.ExitCode == 0, output);
                        return;
                    }
                }
            }
        }

        /// <summary>
        /// Writes the filter list in data\, which the libraries read for each address.
        /// </summary>
        public static void Filter(string address)
        {
            File.WriteAllText("data/filteredMail.bmf", address + "\n");
        }

        /// <summary>
        /// The working folder is the output folder, where data\ lies, as the programs start.
        /// </summary>
        public static void WorkInOutputFolder()
        {
            Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory);
        }
    }
}
