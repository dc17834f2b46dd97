/*
 * Runs the built helper executable under mono in a child process. Mono's registry points at a
 * fresh per-test directory, and stubs/hosts is placed first on PATH, so any program the helper
 * starts is written to a log file. Tests seed and read registry values through the values.xml
 * files in that directory layout. They then check the exit code, the stored values and the logged
 * command lines. The constructor creates the directory and Dispose deletes the whole work tree, so
 * every test starts with an empty registry and no log.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Xunit;

namespace DrameNexHelper.Tests
{
    /// <summary>
    /// Runs DrameNexHelper.exe as the installer does, with its own registry store (Mono keeps HKLM in files under
    /// MONO_REGISTRY_PATH) and the host stand-ins of stubs/hosts, which record their calls in DRAMENEX_HOST_LOG.
    /// </summary>
    public class HelperJobsTests : IDisposable
    {
        readonly string work = Path.Combine(Path.GetTempPath(), "dnhelper-" + Guid.NewGuid().ToString("N"));
        readonly string registry, hostLog;
        /// <summary>
        /// The trailing separator is trimmed so that GetDirectoryName in RepoRoot moves up one
        /// level instead of returning the same folder.
        /// </summary>
        static readonly string HelperDir = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar);
        static readonly string HostsDir = Path.Combine(RepoRoot(HelperDir), "stubs", "hosts");

        /// <summary>
        /// Walks up through parent directories until one holds a stubs folder; if none does,
        /// GetDirectoryName eventually yields null and Path.Combine throws.
        /// </summary>
        static string RepoRoot(string dir) => Directory.Exists(Path.Combine(dir, "stubs")) ? dir : RepoRoot(Path.GetDirectoryName(dir));

        public HelperJobsTests()
        {
            registry = Path.Combine(work, "registry");
            hostLog = Path.Combine(work, "hosts.log");
            Directory.CreateDirectory(registry);
        }

        public void Dispose() => Directory.Delete(work, true);

        /// <summary>
        /// Maps a key such as Software\A\B to registry/LocalMachine/software/a/b/values.xml,
        /// lowercasing the key and turning backslashes into the platform separator.
        /// </summary>
        string ValuesFile(string key) => Path.Combine(registry, "LocalMachine", key.ToLowerInvariant().Replace('\\', Path.DirectorySeparatorChar), "values.xml");

        void SeedInt(string key, string name, int value)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(ValuesFile(key)));
            // Writes a file holding this single int value, so seeding replaces any other values
            // already stored under that key.
            new XElement("values", new XElement("value", new XAttribute("name", name), new XAttribute("type", "int"), value)).Save(ValuesFile(key));
        }

        string Read(string key, string name) =>
            File.Exists(ValuesFile(key)) ? XDocument.Load(ValuesFile(key)).Root.Elements("value").Where(v => (string)v.Attribute("name") == name).Select(v => v.Value).FirstOrDefault() : null;

        int RunHelper(string exe, string args)
        {
            var psi = new ProcessStartInfo("mono", "\"" + exe + "\" " + args) { UseShellExecute = false };
            psi.EnvironmentVariables["MONO_REGISTRY_PATH"] = registry;
            psi.EnvironmentVariables["DRAMENEX_HOST_LOG"] = hostLog;
            // Prepending puts the stubs ahead of any real programs with the same names.
            psi.EnvironmentVariables["PATH"] = HostsDir + Path.PathSeparator + Environment.GetEnvironmentVariable("PATH");
            // Blocks until the helper exits, with no timeout.
            using (var p = Process.Start(psi)) { p.WaitForExit(); return p.ExitCode; }
        }

        [Fact]
        public void InstallWritesAllUsersInstallOnlyWhileItHoldsMinusOne()
        {
            SeedInt(@"Software\TellanoLtd\DrameNex", "AllUsersInstall", -1);
            var exe = Path.Combine(HelperDir, "DrameNexHelper.exe");

            Assert.Equal(0, RunHelper(exe, "/I 1"));
            Assert.Equal("1", Read(@"Software\TellanoLtd\DrameNex", "AllUsersInstall"));
            Assert.Equal("", Read(@"Software\TellanoLtd\PMACPlus\PMCommon32", "DefaultDir"));
            var log = File.ReadAllText(hostLog);
            Assert.Contains("\"HKEY_LOCAL_MACHINE\\Software\\TellanoLtd\\DrameNex\" [1 5 7]", log);
            Assert.Equal(new[] { "pmcommon32.exe ", "vcredist_x86.exe /q", "regsvr32.exe /s AboutPMAC.dll" },
                         File.ReadAllLines(hostLog).Where(l => l.Contains(".exe")).ToArray());

            // Already configured: a second run changes nothing and starts nothing.
            File.Delete(hostLog);
            Assert.Equal(0, RunHelper(exe, "/I 0"));
            Assert.Equal("1", Read(@"Software\TellanoLtd\DrameNex", "AllUsersInstall"));
            // The absence of the log proves that no stub was started on the second run.
            Assert.False(File.Exists(hostLog));
        }

        [Fact]
        public void UninstallRunsRegsvr32OnlyWhereItExists()
        {
            Assert.Equal(0, RunHelper(Path.Combine(HelperDir, "DrameNexHelper.exe"), "/U"));
            Assert.Equal(new[] { "regsvr32.exe /s /u AboutPMAC.dll" }, File.ReadAllLines(hostLog));

            // A Basic installation deleted regsvr32.exe: nothing is started.
            File.Delete(hostLog);
            var basic = Path.Combine(work, "basic");
            Directory.CreateDirectory(basic);
            // The copy sits in a folder with nothing else in it, so no file that the helper might
            // look for beside itself is present.
            File.Copy(Path.Combine(HelperDir, "DrameNexHelper.exe"), Path.Combine(basic, "DrameNexHelper.exe"));
            Assert.Equal(0, RunHelper(Path.Combine(basic, "DrameNexHelper.exe"), "/U"));
            Assert.False(File.Exists(hostLog));
        }
    }
}
