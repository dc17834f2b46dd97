/*
 * Acts as an install helper that is run with /I or /U. For /I it reads the AllUsersInstall value
 * under the native or WOW6432Node Software key and goes on only while that value still holds -1.
 * It then tries to write that value and clear the common DefaultDir value. If the writes succeed,
 * it sets key access with regini and runs three programs from the startup folder. If they fail, it
 * deletes those extra files and warns about a Basic Installation. For /U it unregisters
 * AboutPMAC.dll with the startup folder's regsvr32.exe.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;

namespace DrameNexHelper
{   
    internal sealed class Module1
    {
        /// <summary>
        /// Registry.GetValue returns this default when the key exists but the value does not, so a
        /// missing value ends Install through the -1 check.
        /// </summary>
        const int NOTFOUND = -100;
        /// <summary>
        /// Marks an AllUsersInstall value that no earlier run has set yet; any other value stops
        /// Install.
        /// </summary>
        const int UNINITVALUE = -1;
        const string HKLM_SW = @"HKEY_LOCAL_MACHINE\Software\";
        const string WOW64 = "WOW6432Node" + @"\";
        const string TECHLIM = "TellanoLtd" + @"\";
        const string DRAMENEX = "DrameNex";

        const string ALLUSERSINSTALL_S = "AllUsersInstall";
        const string HKLM_SW_DRAMENEX = @"HKEY_LOCAL_MACHINE\Software\" + "TellanoLtd\\" + "DrameNex";
        const string HKLM_SW_WOW64_DRAMENEX = @"HKEY_LOCAL_MACHINE\Software\" + WOW64 + "TellanoLtd\\" + DRAMENEX;

        const string PMCOM = @"PMACPlus\PMCommon32";
        const string DEFAULTPMCOMDIR_S = "DefaultDir";
        const string HKLM_SW_PMCOM = @"HKEY_LOCAL_MACHINE\Software\" + "TellanoLtd\\" + PMCOM;
        const string HKLM_SW_WOW64_PMCOM = @"HKEY_LOCAL_MACHINE\Software\" + WOW64 + "TellanoLtd\\" + PMCOM;


        [STAThread]
        public static void Main() {
            // Only the first argument is matched, and the match is case-sensitive; no arguments or
            // any other first argument exits without doing anything.
            if (My.MyProject.Application.CommandLineArgs.Count != 0) {
                switch (My.MyProject.Application.CommandLineArgs[0]) {
                    case "/I":
                        Install();
                        break;
                    case @"/U":
                        Uninstall();
                        break;
                }
            }
        }

        public static void Install() {
            string regKey;
            string commonKey;

            // The optional second argument is parsed by Conversion.Val and rounded, so "1" gives 1
            // and "abc" gives 0; an out-of-range number throws from the checked cast.
            var allUsers = 0;
            if (My.MyProject.Application.CommandLineArgs.Count > 1) {
                allUsers = checked((int)Math.Round(Conversion.Val(My.MyProject.Application.CommandLineArgs[1])));
            }

            regKey = HKLM_SW_DRAMENEX;
            commonKey = HKLM_SW_PMCOM;
            // A null result means the key itself is absent, so the WOW6432Node copy is tried next
            // with its matching common key; if both are absent nothing happens.
            var val = Registry.GetValue(regKey, ALLUSERSINSTALL_S, NOTFOUND);
            if (val == null) {
                regKey = HKLM_SW_WOW64_DRAMENEX;
                commonKey = HKLM_SW_WOW64_PMCOM;
                val = Registry.GetValue(regKey, ALLUSERSINSTALL_S, NOTFOUND);
                if (val == null) return;
            }

            if (Conversions.ToInteger(val) != UNINITVALUE) return;
            bool regSuccess;
            try {
                // Writing under HKLM doubles as the admin check: any exception here counts as a
                // non-admin run and picks the basic path below.
                Registry.SetValue(regKey, ALLUSERSINSTALL_S, allUsers);
                Registry.SetValue(commonKey, DEFAULTPMCOMDIR_S, "");
                regSuccess = true;
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                regSuccess = false;
                ProjectData.ClearProjectError();
            }

            var startInfo = new ProcessStartInfo() {
                UseShellExecute = false
            };
            if (regSuccess) {
                // Admin privileges were used so a Full Installation will be run.
                string fileName = My.MyProject.Computer.FileSystem.GetTempFileName();
                var regFile = My.MyProject.Computer.FileSystem.OpenTextFileWriter(fileName, false, System.Text.Encoding.Default);
                // Each key path is quoted and followed by the bracketed access list that regini
                // reads from this temporary file.
                regFile.WriteLine("\"" + regKey + "\" [1 5 7]");
                regFile.WriteLine("\"" + commonKey + "\" [1 5 7]");
                regFile.Close();

                startInfo.FileName = "regini";
                startInfo.Arguments = "\"" + fileName + "\"";
                // The wait must finish before the temporary file is deleted on the next line.
                Process.Start(startInfo).WaitForExit();
                My.MyProject.Computer.FileSystem.DeleteFile(fileName);

                // The three programs run one after another, each waited on. The first failure
                // shows its FileName in the message box and skips the rest.
                try {
                    startInfo.WorkingDirectory = Application.StartupPath;
                    startInfo.FileName = Path.Combine(Application.StartupPath, "pmcommon32.exe");
                    startInfo.Arguments = "";
                    Process.Start(startInfo).WaitForExit();
                    startInfo.FileName = Path.Combine(Application.StartupPath, "vcredist_x86.exe");
                    startInfo.Arguments = "/q";
                    Process.Start(startInfo).WaitForExit();
                    startInfo.FileName = Path.Combine(Application.StartupPath, "regsvr32.exe");
                    startInfo.Arguments = "/s AboutPMAC.dll";
                    Process.Start(startInfo).WaitForExit();
                } catch (Exception ex) {
                    ProjectData.SetProjectError(ex);
                    var myException = ex;
                    Interaction.MsgBox("Error with Full Installation.\r\n" + startInfo.FileName + "\r\n\r\n" + myException.Message, MsgBoxStyle.Critical | MsgBoxStyle.Question | MsgBoxStyle.SystemModal, null);
                    ProjectData.ClearProjectError();
                }

            } else {
                // VC++ Runtime and Program Common files will not be installed.
                var deleteFiles = new string[] { "AboutPMAC.dll",
                "graph.chm", "Graph.exe",
                "pmcommon32.exe", "pmdata_ex.dll", "PMDATA32.dll",
                "REGSVR32.EXE",
                "values.chm", "Values.exe",
                "vcredist_x86.exe"};
                // Each delete has its own try block, so a missing or locked file does not stop the
                // others from being removed.
                foreach (var fileName in deleteFiles) {
                    try {
                        My.MyProject.Computer.FileSystem.DeleteFile(Path.Combine(Application.StartupPath, fileName));
                    } catch (Exception ex) {
                        ProjectData.SetProjectError(ex);
                        ProjectData.ClearProjectError();
                    }
                }
                // Cancel sets exit code 1602 for the process that started this helper; OK leaves
                // the exit code unchanged.
                if (Interaction.MsgBox("You are installing DrameNex without using Admin privileges. This will create a Basic Installation with the following limitations:\r\n\r\n" +
                    "  1. No presentation of logged data as graphs or values.\r\n\r\n" +
                    "  2. No sharing of program settings between multiple users.\r\n\r\n" +
                    "If you require a Full Installation with these features then click Cancel, click OK on the \"There is a problem...\" message, close the installer, then re-install using Admin privileges.",
                    MsgBoxStyle.OkCancel | MsgBoxStyle.Information | MsgBoxStyle.SystemModal, "DrameNex Installation") == MsgBoxResult.Cancel) {
                    Environment.ExitCode = 1602;
                }
            }
        }

        /// <summary>
        /// Unregistration runs only when regsvr32.exe exists in the startup folder. A failure to
        /// start it is shown in a message box and does not stop the process.
        /// </summary>
        public static void Uninstall() {
            var startInfo = new ProcessStartInfo() {
                UseShellExecute = false
            };
            try {
                startInfo.WorkingDirectory = Application.StartupPath;
                startInfo.FileName = Path.Combine(Application.StartupPath, "regsvr32.exe");
                startInfo.Arguments = "/s /u AboutPMAC.dll";
                if(My.MyProject.Computer.FileSystem.FileExists(startInfo.FileName)) {
                    Process.Start(startInfo).WaitForExit();
                }
            } catch (Exception ex) {
                ProjectData.SetProjectError(ex);
                var myException = ex;
                Interaction.MsgBox("Error with Uninstall.\r\n" + startInfo.FileName + "\r\n\r\n" + myException.Message, MsgBoxStyle.Critical | MsgBoxStyle.Question | MsgBoxStyle.SystemModal, null);
                ProjectData.ClearProjectError();
            }
        }

    }
}
