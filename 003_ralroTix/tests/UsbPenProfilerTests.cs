/*
 * Drives UsbPenProfiler against a fresh temporary folder, recording every event as a string in a
 * blocking queue. Each test plugs the pen by writing the identity file, then takes events in order
 * through Next and checks writes, reads, erases, refusals and malformed input.
 */
using System;
using System.Collections.Concurrent;
using System.IO;
using System.Threading;
using ralroTix;
using Xunit;

namespace ralroTix.Tests
{
    public class UsbPenProfilerTests : IDisposable
    {
        /// <summary>
        /// A new random folder per test instance, so tests never see each other's identity or image
        /// files.
        /// </summary>
        private readonly string dir = Path.Combine(Path.GetTempPath(), "pen-" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Handlers run on the profiler's threads; the blocking queue lets the test thread wait for
        /// their events in order.
        /// </summary>
        private readonly BlockingCollection<string> events = new BlockingCollection<string>();
        private readonly UsbPenProfiler pen;

        public UsbPenProfilerTests()
        {
            Directory.CreateDirectory(dir);
            // Polling starts here; the first poll comes a second later, after the handlers below
            // are attached.
            pen = new UsbPenProfiler(dir);
            pen.Connecting += delegate { events.Add("Connecting"); };
            pen.Connected += delegate { events.Add("Connected"); };
            pen.Disconnected += delegate { events.Add("Disconnected"); };
            pen.ReadDone += delegate { events.Add("ReadDone"); };
            pen.WriteVerifying += delegate { events.Add("WriteVerifying"); };
            pen.WriteDone += delegate { events.Add("WriteDone"); };
            pen.EraseDone += delegate { events.Add("EraseDone"); };
            pen.Error += (s, e) => events.Add("Error:" + e.Code);
        }

        public void Dispose()
        {
            // Removes the folder with both of its files after each test.
            if (Directory.Exists(dir))
                Directory.Delete(dir, true);
        }

        private string Next()
        {
            string ev;
            // Five seconds leaves room for the one-second poll and the worker thread; a timeout
            // fails the test instead of hanging it.
            Assert.True(events.TryTake(out ev, 5000), "no event within 5 s");
            return ev;
        }

        private void Plug(string identity)
        {
            // The leading # line is a comment that Connect skips; the next poll finds the file and
            // raises Connecting first.
            File.WriteAllText(Path.Combine(dir, "usbpen.id"), "# stands in for the USB pen\n" + identity);
            Assert.Equal("Connecting", Next());
        }

        private void PlugPen()
        {
            // clo=yes and midnight=no let the tests check both mode flags.
            Plug("name=PEN-T\nclo=yes\nmidnight=no\n");
            Assert.Equal("Connected", Next());
        }

        private static ushort[] Days(int seed)
        {
            // 122 distinct values (seed, seed + 7, ...), so any shifted or swapped entry fails the
            // comparison.
            ushort[] d = new ushort[122];
            for (int i = 0; i < d.Length; i++)
                d[i] = (ushort)(seed + i * 7);
            return d;
        }

        private static ProfileFile Profile(byte n)
        {
            ProfileFile p = new ProfileFile();
            // Sets the MIDNIGHT_MSK bit in IntervalNum, so the round trip has to keep the whole
            // byte.
            p.IntervalNum = (byte)(n | ProfileFile.MIDNIGHT_MSK);
            for (int i = 0; i < p.MinuteDuration.Length; i++)
                p.MinuteDuration[i] = (short)(n * 10 - i * 50);
            for (int i = 0; i < p.DimmingValue.Length; i++)
                p.DimmingValue[i] = (byte)(n + i * 20);
            return p;
        }

        private static void SameProfile(ProfileFile a, ProfileFile b)
        {
            Assert.Equal(a.IntervalNum, b.IntervalNum);
            Assert.Equal(a.MinuteDuration, b.MinuteDuration);
            Assert.Equal(a.DimmingValue, b.DimmingValue);
        }

        [Fact]
        public void StandardConfigurationWrittenWithVerifyReadsBackUnchanged()
        {
            PlugPen();
            ProfileFile[] profiles = { Profile(1), Profile(2), Profile(3), Profile(4) };
            MappointFile map = MappointFile.Rome();
            // The 19-character name exceeds the 12-byte field and reads back cut; verify is on, so
            // WriteVerifying comes before WriteDone.
            Assert.True(pen.WriteAsync("STD-CONFIG-LONGNAME", profiles, map, Days(300), Days(5), null, 0,
                UsbPenProfiler.ConfigType.STANDARD_PROFILE, true));
            Assert.Equal("WriteVerifying", Next());
            Assert.Equal("WriteDone", Next());

            Assert.True(pen.ReadAsync());
            Assert.Equal("ReadDone", Next());
            Assert.Equal("STD-CONFIG-L", pen.ConfigName);
            Assert.Equal(UsbPenProfiler.ConfigType.STANDARD_PROFILE, pen.LoadedConfigType);
            for (int i = 0; i < 4; i++)
                SameProfile(profiles[i], pen.Profiles[i]);
            Assert.Equal(new object[] { map.LatitudeDegree, map.LatitudeMinutes, map.LongitudeDegree, map.LongitudeMinutes, map.OffsetToUTC },
                new object[] { pen.Mappoint.LatitudeDegree, pen.Mappoint.LatitudeMinutes, pen.Mappoint.LongitudeDegree, pen.Mappoint.LongitudeMinutes, pen.Mappoint.OffsetToUTC });
            Assert.Equal(Days(300), pen.Diff);
            Assert.Equal(Days(5), pen.Deltas);
            // A standard configuration carries no CLO block.
            Assert.Null(pen.CloConfig);
        }

        [Fact]
        public void CloConfigurationReadsBackUnchangedAsAFreshObjectEachTime()
        {
            PlugPen();
            CloConfiguration clo = new CloConfiguration(new Version(2, 3));
            // The configuration keeps the last line loaded; the pen gets the chosen output's own
            clo.ProductLineID = 102; clo.OpticID = 3; clo.ProductCode = "RX-100"; clo.EvvanixProductCode = "EV-9";
            clo.Dimmeration = false; clo.Enec = true; clo.Evvanix = true; clo.CPI = true; clo.Economic = false;
            clo.TColor = 4000; clo.Flux = 12000; clo.TAmb = -5; clo.HDay = 11; clo.YearMax = 20;
            clo.LMF = 0.85; clo.LedLifeTime = 60000; clo.ProjectName = "Piazza Grande";
            // The first output shares the configuration's line and optic; the chosen one at index
            // 1 has its own 513 and 7, which the read must return.
            CloOutData other = new CloOutData { ProductLineID = 102, OpticID = 3 }, chosen = new CloOutData { ProductLineID = 513, OpticID = 7 };
            for (int i = 0; i < chosen.YearData.Length; i++)
                chosen.YearData[i].Current = (ushort)(500 + i);
            clo.OutputData = new[] { other, chosen };
            // Four null slots are written as absent and read back as four nulls.
            ProfileFile[] profiles = new ProfileFile[4];

            Assert.True(pen.WriteAsync("CLO1", profiles, MappointFile.Rome(), null, null, clo, 1,
                UsbPenProfiler.ConfigType.CLO, false));
            Assert.Equal("WriteDone", Next());
            Assert.True(pen.ReadAsync());
            Assert.Equal("ReadDone", Next());

            Assert.Equal(UsbPenProfiler.ConfigType.CLO, pen.LoadedConfigType);
            Assert.Equal(new ProfileFile[4], pen.Profiles);
            // A null Diff is written with its presence byte off and reads back as null.
            Assert.Null(pen.Diff);
            CloConfiguration r = pen.CloConfig;
            // The expected values include LMF 0.85 as byte 85 and the LLMF and LSF bytes the
            // configuration already held.
            Assert.Equal(new object[] { (ushort)513, (byte)7, "RX-100", "EV-9", false, true, true, true, false, 4000, (ushort)12000, (sbyte)-5, (byte)11, (byte)20, clo.ByteLLMF, (byte)85, clo.ByteLSF, 60000, "Piazza Grande" },
                new object[] { r.ProductLineID, r.OpticID, r.ProductCode, r.EvvanixProductCode, r.Dimmeration, r.Enec, r.Evvanix, r.CPI, r.Economic, r.TColor, r.Flux, r.TAmb, r.HDay, r.YearMax, r.ByteLLMF, r.ByteLMF, r.ByteLSF, r.LedLifeTime, r.ProjectName });
            Assert.Equal(chosen.YearData.Length, r.OutputData[0].YearData.Length);
            // Entry 29 was set to 500 + 29 = 529.
            Assert.Equal((ushort)529, r.OutputData[0].YearData[29].Current);
            r.CPI = false;
            // Changing the returned object does not reach the next get, which parses the stored
            // bytes again.
            Assert.True(pen.CloConfig.CPI);
        }

        [Fact]
        public void SecondCallWhileBusyReturnsFalse()
        {
            PlugPen();
            ManualResetEvent release = new ManualResetEvent(false);
            // Holds the WriteVerifying handler for up to five seconds; while the write is
            // unfinished, the read and erase below must be refused.
            pen.WriteVerifying += delegate { release.WaitOne(5000); };
            Assert.True(pen.WriteAsync("A", new ProfileFile[4], null, null, null, null, 0, UsbPenProfiler.ConfigType.STANDARD_PROFILE, true));
            Assert.Equal("WriteVerifying", Next());
            Assert.False(pen.ReadAsync());
            Assert.False(pen.Erase());
            release.Set();
            Assert.Equal("WriteDone", Next());
            // After WriteDone the busy flag is clear again, so a read starts.
            Assert.True(pen.ReadAsync());
            Assert.Equal("ReadDone", Next());
        }

        [Fact]
        public void MalformedIdentityGivesTypeError()
        {
            // maybe is neither yes nor no, so the identity is rejected.
            Plug("name=PEN-T\nclo=maybe\nmidnight=no\n");
            Assert.Equal("Error:TypeError", Next());
            Assert.Equal(UsbPenProfiler.ConnectionStatus.Disconnected, pen.Status);
            // A rejected pen stays disconnected, so every operation is refused.
            Assert.False(pen.ReadAsync());
        }

        [Fact]
        public void PlugAndUnplugRaiseConnectedAndDisconnected()
        {
            // There is no identity file yet, so nothing can start.
            Assert.False(pen.ReadAsync());
            PlugPen();
            Assert.Equal(UsbPenProfiler.ConnectionStatus.Connected, pen.Status);
            Assert.Equal("PEN-T", pen.Name);
            Assert.True(pen.CloModeEnabled);
            // These follow clo=yes and midnight=no in the identity file.
            Assert.False(pen.MidnightModeEnabled);

            // Moving the folder away makes the identity file vanish, which the next poll reports
            // as Disconnected.
            Directory.Move(dir, dir + "-away");
            try
            {
                Assert.Equal("Disconnected", Next());
            }
            finally
            {
                // Moved back in any case so that Dispose can delete the folder.
                Directory.Move(dir + "-away", dir);
            }
            // Disconnection resets the name to empty.
            Assert.Equal("", pen.Name);
            Assert.Equal(UsbPenProfiler.ConnectionStatus.Disconnected, pen.Status);
        }

        [Fact]
        public void EraseThenReadGivesInvalidFileFromPen()
        {
            PlugPen();
            Assert.True(pen.WriteAsync("E", new ProfileFile[4], null, null, null, null, 0, UsbPenProfiler.ConfigType.STANDARD_PROFILE, false));
            Assert.Equal("WriteDone", Next());
            Assert.True(pen.Erase());
            // Erase deleted the image file, so the read below finds none.
            Assert.Equal("EraseDone", Next());
            Assert.True(pen.ReadAsync());
            // A missing image is reported as InvalidFileFromPen, not as a USB read error.
            Assert.Equal("Error:InvalidFileFromPen", Next());
        }

        [Fact]
        public void TruncatedImageGivesInvalidFileFromPen()
        {
            PlugPen();
            Assert.True(pen.WriteAsync("T", new ProfileFile[4], null, null, null, null, 0, UsbPenProfiler.ConfigType.STANDARD_PROFILE, false));
            Assert.Equal("WriteDone", Next());
            byte[] image = File.ReadAllBytes(Path.Combine(dir, "usbpen.cfg"));
            // In a standard configuration the last byte is the type byte, so the read runs out of
            // data there and fails.
            Array.Resize(ref image, image.Length - 1);
            File.WriteAllBytes(Path.Combine(dir, "usbpen.cfg"), image);
            Assert.True(pen.ReadAsync());
            Assert.Equal("Error:InvalidFileFromPen", Next());
        }
    }
}
