/*
 * Tests the service and its installer without a real service host. One test runs the service's
 * start and stop steps by reflection and reads back the Application event log. The other finds the
 * installer type by its attribute and checks what it registers.
 */
using System;
using System.ComponentModel;
using System.Configuration.Install;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.ServiceProcess;
using System.Threading;
using Xunit;

namespace WindowsServiceExample.Tests
{
    public class ServiceTests
    {
        // Calls OnStart or OnStop on the service, as its host does.
        private static void Host(ServiceBase service, string step, params object[] args)
        {
            // The step must name a non-public instance method of ServiceBase, and args must fit
            // its parameters.
            typeof(ServiceBase).GetMethod(step, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(service, args);
        }

        [Fact]
        public void ServiceWritesStartedNewEntryAndStoppedToTheApplicationLog()
        {
            // A fresh random folder for Mono's local event log keeps entries from earlier runs out
            // of First and Last.
            Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" + Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()));
            using (var service = new Service1())
            {
                // The empty string array is wrapped so Invoke passes it as the one argument of
                // OnStart.
                Host(service, "OnStart", new object[] { new string[0] });
                Thread.Sleep(1500);
                Host(service, "OnStop");
            }
            var messages = new EventLog("Application").Entries.Cast<EventLogEntry>().Select(e => e.Message).ToList();
            Assert.StartsWith("Started : ", messages.First());
            Assert.Contains(messages, m => m.StartsWith("New Entry : "));
            Assert.StartsWith("Stopped : ", messages.Last());
        }

        [Fact]
        public void InstallerHandsOverService1AsInstallUtilFindsIt()
        {
            // Single fails unless exactly one type carries RunInstaller(true).
            var type = typeof(Service1).Assembly.GetTypes().Single(t => t.GetCustomAttributes(typeof(RunInstallerAttribute), false).Cast<RunInstallerAttribute>().Any(a => a.RunInstaller));
            var installer = (Installer)Activator.CreateInstance(type);
            Assert.IsType<ServiceProcessInstaller>(installer.Installers[0]);
            var serviceInstaller = Assert.IsType<ServiceInstaller>(installer.Installers[1]);
            Assert.Equal("Service1", serviceInstaller.ServiceName);
            Assert.Equal("PELROTRA Windows Service", serviceInstaller.DisplayName);
            Assert.Equal(ServiceStartMode.Automatic, serviceInstaller.StartType);
        }
    }
}
