using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.ServiceProcess;
using System.Threading;
using System.Windows.Forms;
using obvavio;
using obvavio.My.Resources;
using Xunit;

namespace obvaVio.Tests
{
    /// <summary>
    /// The SQLite database in the settings folder that the shared settings read, as after a login.
    /// </summary>
    public class baseDeDatosSQLite
    {
        public baseDeDatosSQLite()
        {
            File.Delete(solvirioSettings.localSettings.sqlLiteDatabasePath);
            File.Delete(solvirioSettings.localSettings.sqlLiteInternetDatabasePath);
            Assert.True(new DAL.sqlLiteDAL().createDatabase("", "", "clave", true));
            solvirioSettings.localSettings.connectionString = "Data Source=" + solvirioSettings.localSettings.sqlLiteDatabasePath;
        }
    }

    public class notifyTests : IClassFixture<baseDeDatosSQLite>
    {
        // A program folder whose solvirio.exe and selvaRex.exe leave a mark when started, then run a while.
        private static string programFolder()
        {
            string dir = Path.Combine(Path.GetTempPath(), "obvaVio.Tests", Guid.NewGuid().ToString("N")) + "/";
            Directory.CreateDirectory(dir);
            foreach (string exe in new[] { "solvirio.exe", "selvaRex.exe" })
            {
                File.WriteAllText(dir + exe, "#!/bin/sh\ntouch \"$0.started\"\nsleep 8\n");
                Process.Start("chmod", "+x " + dir + exe).WaitForExit();
            }
            solvirioSettings.localSettings.rutaPrograma = dir;
            return dir;
        }

        private static bool started(string file)
        {
            for (int i = 0; i < 30 && !File.Exists(file + ".started"); i++) Thread.Sleep(100);
            bool result = File.Exists(file + ".started");
            File.Delete(file + ".started");
            return result;
        }

        [Fact]
        public void O1_iconAndTooltipFollowServiceStatusAndFoldersBeingConfigured()
        {
            NotifyIcon icon = start_notifyIcon.icon;
            var n = new notify(icon);
            var timer = new System.Windows.Forms.Timer();
            var service = new ServiceController("CLOPD");

            service.Stop();
            n.timerTick(timer, EventArgs.Empty);
            Assert.Equal(defaults.notify13, icon.Text);

            service.Start();
            solvirioSettings.localSettings.directoriesWhoseAuditPermissionsAreBeingModified = new List<string> { "/srv/datos" };
            n.timerTick(timer, EventArgs.Empty);
            Assert.Equal(defaults.notify9, icon.Text);
            Assert.False(n.showMessageOnce);

            solvirioSettings.localSettings.directoriesWhoseAuditPermissionsAreBeingModified = new List<string>();
            n.timerTick(timer, EventArgs.Empty);
            Assert.Equal(defaults.notify10, icon.Text);
            Assert.Equal(Resources.solvirio_notification_ok.ToBitmap().GetPixel(8, 8), icon.Icon.ToBitmap().GetPixel(8, 8));
            Assert.True(n.showMessageOnce);

            timer.Stop();
            service.Stop();
            icon.Visible = false;
        }

        [Fact]
        public void O2_startsSelvaRexWhenTheServiceIsOnAndSelvaRexIsNotRunning()
        {
            string dir = programFolder();
            var n = new notify(new NotifyIcon());

            fenviRia.remoteSettings.set_servicioActivo(obvavio.My.MyProject.Computer.Name, "Everyone", false);
            n.timer2Tick(null, EventArgs.Empty);
            Assert.False(started(dir + "selvaRex.exe"));

            fenviRia.remoteSettings.set_servicioActivo(obvavio.My.MyProject.Computer.Name, "Everyone", true);
            n.timer2Tick(null, EventArgs.Empty);
            Assert.True(started(dir + "selvaRex.exe"));

            // The one started is still running.
            n.timer2Tick(null, EventArgs.Empty);
            Assert.False(started(dir + "selvaRex.exe"));
        }

        [Fact]
        public void O3_menuItemAndDoubleClickStartSolvirio()
        {
            string dir = programFolder();
            Type start = typeof(start_notifyIcon);
            BindingFlags hidden = BindingFlags.Static | BindingFlags.NonPublic;

            start.GetMethod("btnAbrir_click", hidden).Invoke(null, null);
            Assert.True(started(dir + "solvirio.exe"));

            start.GetMethod("icon_doubleclick", hidden).Invoke(null, new object[] { null, EventArgs.Empty });
            Assert.True(started(dir + "solvirio.exe"));
        }

        [Fact]
        public void O4_licenceCheckAtStartCountsAFailureWhenTheMaintenanceServerRefuses()
        {
            string folder = Path.GetDirectoryName(typeof(notify).Assembly.Location) + "/";
            Process server = Process.Start("mono", "\"" + folder + "licenceMaintenanceServer.exe\"");
            solvirioSettings.localSettings.numberOfFailedLicenceChecks = 0;
            // With the service on, this obvaVio would start selvaRex, and selvaRex another obvaVio.
            fenviRia.remoteSettings.set_servicioActivo(obvavio.My.MyProject.Computer.Name, "Everyone", false);
            Process obvaVio = Process.Start("mono", "\"" + typeof(notify).Assembly.Location + "\"");
            try
            {
                for (int i = 0; i < 150 && solvirioSettings.localSettings.numberOfFailedLicenceChecks == 0; i++) Thread.Sleep(100);
                Assert.Equal(1, solvirioSettings.localSettings.numberOfFailedLicenceChecks);
                Assert.False(obvaVio.HasExited);
            }
            finally
            {
                obvaVio.Kill();
                if (!server.HasExited) server.Kill();
            }
        }
    }
}
