/*
 * Builds the wizard's controllers from one Ninject kernel per test and calls them as its pages
 * would. They run either against the simulated unit started by StandInUnit, or against the
 * MockSPIDeR selected through the diagnostics controller. Successive Get calls are expected to
 * return the same controllers, since state set through Diagnostics shows up in Wizard. Between
 * calls, the unit tests type fibre layouts at the simulated unit. The error tests block or
 * duplicate its port through libc calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using CALBETOR.Devices.Serial;
using CALBETOR.SPIDeR.PortAssignmentWizard.Controllers;
using CALBETOR.SPIDeR.PortAssignmentWizard.Modules;
using CALBETOR.SPIDeR.PortAssignmentWizard.Views;
using CALBETOR.Utilities.Units;
using Ninject;
using StandIn.TestSupport;
using Xunit;

namespace Wizard.Tests
{
    /// <summary>
    /// The wizard's controllers, joined as App joins them (ControllersModule), called as its pages
    /// and its diagnostics window call them: against a real unit (the device stand-in, found by
    /// SPIDeR.Scan) or against the mock that the diagnostics window switches to.
    /// </summary>
    public class WizardTests : IDisposable
    {
        /// <summary>
        /// xUnit makes one instance per fact, so every test gets a fresh kernel and fresh
        /// controllers.
        /// </summary>
        readonly StandardKernel kernel = new StandardKernel(new ControllersModule());

        IPortAssignerController Wizard { get { return kernel.Get<IPortAssignerController>(); } }
        IAPUDiagnosticsController Diagnostics { get { return kernel.Get<IAPUDiagnosticsController>(); } }
        INavigationController Navigation { get { return kernel.Get<INavigationController>(); } }

        public void Dispose()
        {
            // Disconnects whatever the test left connected before the kernel disposes the
            // controllers.
            Wizard.DisconnectAPU();
            kernel.Dispose();
        }

        /// <summary>The diagnostics window's mock check box, model and firmware boxes.</summary>
        MockSPIDeR UseMock(string model, string dspVersion)
        {
            Diagnostics.UseMockAPU = true;
            // With UseMockAPU set, Diagnostics.APU is a MockSPIDeR. Its model and DSP version
            // decide which distribution box ConnectAPU sets up and whether it accepts the unit at
            // all.
            var mock = (MockSPIDeR)Diagnostics.APU;
            mock.Model = model;
            mock.DSPVersion = Version.Parse(dspVersion);
            return mock;
        }

        /// <summary>The diagnostics window's zone reflection list: the reflections the mock's next scan finds.</summary>
        static void ConnectZonesAt(MockSPIDeR mock, params double[] meters)
        {
            // The points are read, changed and written back, so the other parts of the reflection
            // points keep the mock's values.
            var points = mock.GetReflectionCenterPoints();
            points.Points = meters.Select(Distance.FromMeters).ToList();
            mock.SetReflectionCenterPoints(points);
        }

        class Page : IWizardView
        {
        }

        #region jobs

        [Fact]
        public void ConnectsTheUnitThatScanFinds()
        {
            using (var unit = StandInUnit.Start())
            {
                SPIDeRInfo announced = null;
                Wizard.APUConnectedEvent += (s, e) => announced = e.APUInfo;

                // ConnectAPU both returns the info and passes that same object to
                // APUConnectedEvent.
                SPIDeRInfo info = Wizard.ConnectAPU();

                Assert.Equal(unit.PortName, info.Port);
                Assert.Equal("FD525", info.Model);
                Assert.Equal(new Version(2, 13, 41), info.DSPVersion);
                Assert.Same(info, announced);
                // An FD525 gets a DB32 distribution box and needs the lead length from the user.
                Assert.IsType<DB32DistributionBox>(Wizard.DistributionBox);
                Assert.True(Wizard.UserNeedsToProvideLeadLength);
                Assert.True(Diagnostics.APU.IsConnected);
            }
        }

        [Fact]
        public void ConnectsTheMockThatTheDiagnosticsWindowSwitchesTo()
        {
            var changes = new List<APUChangedEventArgs>();
            Diagnostics.APUChangedEvent += (s, e) => changes.Add(e);
            UseMock("FD508", "2.9.1");

            SPIDeRInfo info = Wizard.ConnectAPU();

            // There is exactly one APUChanged event, marked as the mock.
            Assert.True(changes.Single().IsMockAPU);
            Assert.Equal("Mock Port", info.Port);
            Assert.IsType<FD508DistributionBox>(Wizard.DistributionBox);
            Assert.False(Wizard.UserNeedsToProvideLeadLength);
            // The window's check box is refused while the unit is connected.
            Assert.Throws<InvalidOperationException>(() => Diagnostics.UseMockAPU = false);
        }

        [Fact]
        public void SetsUpTheCableFromTheReferenceItFinds()
        {
            using (StandInUnit.Start())
            {
                var progress = new List<double>();
                Wizard.ConfiguringCableEvent += (s, e) => progress.Add(e.Progress);
                // As the cable page: the lead read at load, then Next with its fixed cable length.
                Distance lead = Wizard.GetLeadLength();

                // The lead, 100 m, is read before ConfigureCable and passed back into it.
                Wizard.ConfigureCable(Distance.FromMeters(6200), lead);

                Assert.Equal(Distance.FromMeters(100), lead);
                Assert.NotEmpty(progress);
                Assert.True(progress.All(p => p > 0 && p <= 1));
                // 6200 m with the 1.2 margin; the lead ends 20 m before the reference the unit
                // found (10 m in), so no lead.
                Assert.Equal(Distance.FromMeters(7440), Diagnostics.APU.GetCableLength());
                Assert.Equal(Distance.Zero, Diagnostics.APU.GetLeadLength());
                Assert.Equal(Distance.FromMeters(10), Diagnostics.LastReflectionCenterPoints.Reference);
            }
        }

        [Fact]
        public void ScansOneZoneAtATimeAndSavesThePortConfiguration()
        {
            using (var unit = StandInUnit.Start())
            {
                // As the pages: the cable page's lead and fixed 6200 m, then the scan page.
                Wizard.ConnectAPU();
                // Connection and cable setup come first, in the pages' order, before any zone is
                // added.
                Wizard.ConfigureCable(Distance.FromMeters(6200), Wizard.GetLeadLength());
                var adding = new List<int>();
                Wizard.AddingZoneEvent += (s, e) => adding.Add(e.ZoneId);
                var added = new List<ZoneInfo>();
                Wizard.AddedZoneEvent += (s, e) => added.Add(e.ZoneInfo);

                // The user connects one zone's fibre after the other to the test port.
                unit.Type("fibres 900");
                // Each AddZone scans with exactly one fibre on the test port.
                ZoneInfo first = Wizard.AddZone();
                unit.Type("fibres 350");
                ZoneInfo second = Wizard.AddZone();

                // Its reflection at 910 m less the reference at 10 m and the DB32's 75 m test port coil.
                Assert.Equal(Distance.FromMeters(825), first.Length);
                // The 350 m fibre reflects at 360 m, so its length is 360 - 10 - 75 = 275.
                Assert.Equal(Distance.FromMeters(275), second.Length);
                // Only the distinct ids are compared: zone 1, then zone 2.
                Assert.Equal(new[] { 1, 2 }, adding.Distinct());
                Assert.Equal(new[] { first, second }, added);

                // Then all zones are connected and the configuration is saved.
                unit.Type("fibres 350 900");
                var progress = new List<double>();
                Wizard.ConfiguringPortsEvent += (s, e) => progress.Add(e.Progress);
                Wizard.SavePortConfiguration();

                Assert.Equal(1.0, progress.Last());
                // Reference, the zones in the order of their length, then the unterminated end.
                Assert.Equal(new[] { 0, 2, 1, 3 }, Diagnostics.APU.GetCenterPointsMap());
            }
        }

        [Fact]
        public void NavigatesFromPageToPage()
        {
            Page welcome = new Page(), connect = new Page();
            var navigated = new List<NavigatedEventArgs>();
            Navigation.NavigatedEvent += (s, e) => navigated.Add(e);

            // NavigateTo returns true for each page. Each NavigatedEvent carries the page left
            // behind, which is null for the first.
            Assert.True(Navigation.NavigateTo(welcome));
            Assert.True(Navigation.NavigateTo(connect));

            Assert.Equal(new[] { welcome, connect }, navigated.Select(e => e.CurrentPage));
            Assert.Null(navigated[0].OldPage);
            Assert.Same(welcome, navigated[1].OldPage);
        }

        [Fact]
        public void ExitsOnlyWhenThePageAllowsIt()
        {
            UseMock("FD508", "2.9.1");
            Wizard.ConnectAPU();
            Wizard.AddZone();
            bool closed = false, disconnected = false;
            Navigation.ProgramClosedEvent += (s, e) => closed = true;
            Wizard.APUDisconnectedEvent += (s, e) => disconnected = true;
            // The page's exit dialog, answered No.
            EventHandler<ProgramClosingEventArgs> page = (s, e) => e.CancelProgramClosing();
            // The handler cancels, as a page's No answer does. RequestProgramClose then returns
            // false and raises no ProgramClosedEvent.
            Navigation.ProgramClosingEvent += page;

            Assert.False(Navigation.RequestProgramClose());
            Assert.False(closed);

            // Its Exit button, answered Yes: the page lets go, disconnects, and closes.
            Navigation.ProgramClosingEvent -= page;
            // With the handler gone and the unit disconnected, closing succeeds. Afterwards the
            // distribution box is cleared and NextZoneId is back to 1, despite the one zone added.
            Wizard.DisconnectAPU();
            Assert.True(Navigation.RequestProgramClose());

            Assert.True(closed);
            Assert.True(disconnected);
            Assert.False(Diagnostics.APU.IsConnected);
            Assert.Null(Wizard.DistributionBox);
            Assert.Equal(1, Wizard.NextZoneId);
        }

        [Fact]
        public void DashDTurnsOnTheDiagnosticsWindow()
        {
            var settings = kernel.Get<ISettingsController>();

            // SetCommandLineArgs returns true for both sets, and an empty set turns the
            // diagnostics option off again.
            Assert.True(settings.SetCommandLineArgs(new[] { "-d" }));
            Assert.True(settings.CommandLineOptions.EnableDiagnostics);
            Assert.True(settings.SetCommandLineArgs(new string[0]));
            Assert.False(settings.CommandLineOptions.EnableDiagnostics);
        }

        #endregion

        #region errors the pages show

        [Fact]
        public void NoUnitFound()
        {
            // Holding the stand-in's lock keeps every stand-in down meanwhile.
            int lockFile = Libc.open("/tmp/spider-device-standin.lock", 0x42, 0x1B6);
            // ConnectAPU then finds no unit and leaves APUInfo null. Closing the descriptor in
            // finally lets the lock go for later tests.
            try
            {
                Libc.flock(lockFile, 2);
                Assert.Throws<NoAPUsFoundException>(() => Wizard.ConnectAPU());
                Assert.Null(Wizard.APUInfo);
            }
            finally
            {
                Libc.close(lockFile);
            }
        }

        [Fact]
        public void MoreThanOneUnitFound()
        {
            using (var unit = StandInUnit.Start())
            {
                // A second port name for the same unit: Scan finds two.
                var target = new byte[256];
                // The unit's port name is read as a symbolic link. readlink gives its target
                // without a terminating zero, so only length bytes are decoded.
                int length = Libc.readlink(unit.PortName, target, target.Length);
                const string second = "/dev/ttyUSB99";
                // Any link left at that name is removed first, so symlink can create it anew;
                // finally removes it again.
                Libc.unlink(second);
                Assert.Equal(0, Libc.symlink(Encoding.ASCII.GetString(target, 0, length), second));
                try
                {
                    Assert.Throws<TooManyAPUsConnectedException>(() => Wizard.ConnectAPU());
                    Assert.False(Diagnostics.APU.IsConnected);
                }
                finally
                {
                    Libc.unlink(second);
                }
            }
        }

        [Fact]
        public void UnsupportedFirmware()
        {
            using (StandInUnit.Start("--firmware", "2.6.3"))
            {
                var error = Assert.Throws<APUFirmwareNotSupportedException>(() => Wizard.ConnectAPU());
                // The exception message names the refused version.
                Assert.Contains("2.6.3", error.Message);
                Assert.False(Diagnostics.APU.IsConnected);
            }
        }

        [Fact]
        public void ScanFindsNoZoneOrTwo()
        {
            using (var unit = StandInUnit.Start())
            {
                Wizard.ConnectAPU();
                Wizard.ConfigureCable(Distance.FromMeters(6200), Wizard.GetLeadLength());

                unit.Type("fibres none");
                Assert.Throws<NoZoneFoundException>(() => Wizard.AddZone());
                unit.Type("fibres 350 900");
                Assert.Throws<TooManyZonesFoundException>(() => Wizard.AddZone());
                // Neither failed scan uses up a zone id.
                Assert.Equal(1, Wizard.NextZoneId);
            }
        }

        [Fact]
        public void FirmwareWithoutZoneReordering()
        {
            UseMock("FD508", "2.8.0");

            // An FD508 on 2.9.1 connects in the other tests here, but on 2.8.0 ConnectAPU refuses
            // it and sets no distribution box.
            Assert.Throws<ZoneReorderingNotSupportedException>(() => Wizard.ConnectAPU());
            Assert.Null(Wizard.DistributionBox);
        }

        [Fact]
        public void FullDistributionBox()
        {
            UseMock("FD504", "2.9.1");
            Wizard.ConnectAPU();
            for (int i = 0; i < 4; i++)
                Wizard.AddZone();

            // The FD504 box takes four zones. The fifth AddZone throws PortAssignmentException or
            // a type derived from it, and neither the zone count nor NextZoneId moves.
            Assert.ThrowsAny<PortAssignmentException>(() => Wizard.AddZone());
            Assert.Equal(4, Wizard.DistributionBox.ZoneCount);
            Assert.Equal(5, Wizard.NextZoneId);
        }

        [Fact]
        public void ZonesFoundAtSavingDifferFromThoseScanned()
        {
            var mock = UseMock("FD508", "2.9.1");
            Wizard.ConnectAPU();
            Wizard.AddZone();
            // The first AddZone uses whatever reflections the mock starts with; from then on the
            // mock reports one reflection at 300 m.
            ConnectZonesAt(mock, 300);
            Wizard.AddZone();

            ConnectZonesAt(mock, 300);
            // Two zones were added but saving finds one reflection, so the save throws, and the
            // mock's map is 0, 1, 2 afterwards.
            Assert.Throws<IncorrectNumberOfZonesException>(() => Wizard.SavePortConfiguration());
            Assert.Equal(new[] { 0, 1, 2 }, mock.GetCenterPointsMap());
        }

        #endregion

        /// <summary>
        /// Direct libc calls for file locking and symbolic links. Each returns what the C function
        /// returns, and the tests check only the results they assert on.
        /// </summary>
        static class Libc
        {
            [DllImport("libc")] public static extern int open(string path, int flags, int mode);
            [DllImport("libc")] public static extern int close(int fd);
            [DllImport("libc")] public static extern int flock(int fd, int operation);
            [DllImport("libc")] public static extern int readlink(string path, byte[] buffer, int size);
            [DllImport("libc")] public static extern int symlink(string target, string link);
            [DllImport("libc")] public static extern int unlink(string path);
        }
    }
}
