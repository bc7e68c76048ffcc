/*
 * Turns a folder into a pen connection: a one-second timer calls Poll, which parses the identity
 * file through Connect when it appears and resets the pen's state when it goes. ReadAsync,
 * WriteAsync and Erase pass through Start, which refuses unless the pen is connected and no
 * operation holds the busy flag, and Finish, which clears that flag and reports through Raise or
 * RaiseError. BuildImage and WriteClo lay out the binary image that ReadImage and ReadClo parse
 * back. A read replaces the stored fields only once the whole image has parsed, and its CLO part
 * is kept as raw bytes that CloConfig parses anew on every get.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Threading;

namespace ralroTix
{
    /// <summary>
    /// The USB pen that carries a lamp configuration. The pen shows up as storage: a folder (on
    /// Windows the pen's drive root) holding the pen's identity file and, once written, its
    /// configuration image. The folder is looked at about once a second; reads, writes and erases
    /// run on a worker thread. Events are raised on the thread that created the object when it has
    /// a SynchronizationContext (a form), otherwise on the worker.
    /// </summary>
    public class UsbPenProfiler
    {
        #region Types

        /// <summary>
        /// Stored as one byte in the image; only CLO and PROFILED_CLO are followed by a CLO block,
        /// and a byte outside these four values makes ReadImage reject the image.
        /// </summary>
        public enum ConfigType
        {
            None = 0,
            STANDARD_PROFILE,
            CLO,
            PROFILED_CLO
        }

        public enum ConnectionStatus
        {
            Disconnected = 0,
            Connected
        }

        /// <summary>
        /// Carried by the Error event: PortOpenError and TypeError come from Connect,
        /// InvalidFileFromPen and ReadFromUsbError from DoRead, WriteFromUsbError and DataNotValid
        /// from WriteAsync, and EraseError from Erase.
        /// </summary>
        public enum ErrorCodes
        {
            PortOpenError,
            CommunicationError,
            EraseError,
            DataNotValid,
            WriteFromUsbError,
            ReadFromUsbError,
            TypeError,
            InvalidFileFromPen
        }

        /// <summary>
        /// Built once per error in RaiseError and handed unchanged to every Error handler.
        /// </summary>
        public class ErrorEventArgs : EventArgs
        {
            private ErrorCodes code;

            public ErrorEventArgs(ErrorCodes code)
            {
                this.code = code;
            }

            public ErrorCodes Code
            {
                get { return code; }
            }
        }

        #endregion

        #region Const

        /// <summary>
        /// The pen's identity file: "key=value" lines name, clo and midnight (yes/no); lines
        /// starting with # are comments.
        /// </summary>
        private const string IDENTITY_FILE = "usbpen.id";
        /// <summary>
        /// The configuration image written by WriteAsync.
        /// </summary>
        private const string IMAGE_FILE = "usbpen.cfg";
        /// <summary>
        /// Milliseconds, used as both the timer's first delay and its period, so a plugged pen is
        /// noticed within about a second.
        /// </summary>
        private const int POLL_INTERVAL = 1000;
        /// <summary>
        /// The image always has exactly this many profile slots, whatever the profiles array passed
        /// to WriteAsync holds.
        /// </summary>
        private const int NUM_PROFILES = 4;
        /// <summary>
        /// Names longer than this are cut and shorter ones zero-padded, so "STD-CONFIG-LONGNAME"
        /// reads back as "STD-CONFIG-L".
        /// </summary>
        private const int CONFIG_NAME_SIZE = 12;
        /// <summary>
        /// One sample every third day of the year.
        /// </summary>
        private const int DAYS = 122;

        #endregion

        #region Var

        private readonly string penPath;
        /// <summary>
        /// Captured on the constructing thread; when it is null, events run directly on the worker
        /// or timer thread that raises them.
        /// </summary>
        private readonly SynchronizationContext context;
        private readonly Timer timer;
        /// <summary>
        /// Held by Poll so that two timer callbacks never run its body at once.
        /// </summary>
        private readonly object pollLock = new object();
        /// <summary>
        /// Written by Poll on timer threads and read by Start on the caller's thread, hence
        /// volatile.
        /// </summary>
        private volatile ConnectionStatus status = ConnectionStatus.Disconnected;
        /// <summary>
        /// Set when the identity file present could not be taken as a pen's; cleared when it goes.
        /// </summary>
        private bool rejected;
        /// <summary>
        /// 0 when idle, 1 while an operation runs; set only by the CompareExchange in Start and
        /// cleared in Finish.
        /// </summary>
        private int busy;
        /// <summary>
        /// Empty whenever no pen is connected; Poll resets it on removal.
        /// </summary>
        private string name = "";
        // With no pen the program offers everything (its Disconnected handler enables all).
        private bool cloModeEnabled = true;
        private bool midnightModeEnabled = true;

        /// <summary>
        /// The fields from here to cloImage hold the last successful read; they stay null or
        /// default until one succeeds and are all reassigned by ReadImage after a complete parse.
        /// </summary>
        private string configName;
        private ProfileFile[] profiles;
        private MappointFile mappoint;
        private ushort[] diff;
        private ushort[] deltas;
        private ConfigType loadedConfigType;
        /// <summary>
        /// The raw CLO block bytes from the image, null for STANDARD_PROFILE and None.
        /// </summary>
        private byte[] cloImage;

        #endregion

        #region Events

        public event EventHandler Connecting;
        public event EventHandler Connected;
        public event EventHandler Disconnected;
        public event EventHandler ReadDone;
        public event EventHandler WriteVerifying;
        public event EventHandler WriteDone;
        public event EventHandler EraseDone;
        public event EventHandler<ErrorEventArgs> Error;

        #endregion

        public UsbPenProfiler(string penPath)
        {
            this.penPath = penPath;
            context = SynchronizationContext.Current;
            // Polling begins here; the first Poll comes one interval after construction.
            timer = new Timer(Poll, null, POLL_INTERVAL, POLL_INTERVAL);
        }

        #region Property

        public ConnectionStatus Status
        {
            get { return status; }
        }

        public string Name
        {
            get { return name; }
        }

        public bool CloModeEnabled
        {
            get { return cloModeEnabled; }
        }

        public bool MidnightModeEnabled
        {
            get { return midnightModeEnabled; }
        }

        public string ConfigName
        {
            get { return configName; }
        }

        public ProfileFile[] Profiles
        {
            get { return profiles; }
        }

        public MappointFile Mappoint
        {
            get { return mappoint; }
        }

        public ushort[] Diff
        {
            get { return diff; }
        }

        public ushort[] Deltas
        {
            get { return deltas; }
        }

        public ConfigType LoadedConfigType
        {
            get { return loadedConfigType; }
        }

        /// <summary>
        /// The CLO configuration of the last read, a new object on every get (null for a standard
        /// configuration). OutputData holds one entry, of its line and optic, with the yearly currents the pen drives.
        /// </summary>
        public CloConfiguration CloConfig
        {
            get
            {
                // Copied to a local so that a read replacing cloImage during this get cannot mix
                // two images; every get parses these bytes into a new object, so changing the
                // result leaves the next get unchanged.
                byte[] image = cloImage;
                if (image == null)
                    return null;
                using (BinaryReader r = new BinaryReader(new MemoryStream(image)))
                    return ReadClo(r);
            }
        }

        private string IdentityPath
        {
            get { return Path.Combine(penPath, IDENTITY_FILE); }
        }

        private string ImagePath
        {
            get { return Path.Combine(penPath, IMAGE_FILE); }
        }

        #endregion

        #region Method

        /// <summary>
        /// True means the read started; the outcome arrives later as ReadDone or as Error with
        /// InvalidFileFromPen or ReadFromUsbError.
        /// </summary>
        public bool ReadAsync()
        {
            return Start(DoRead);
        }

        /// <summary>
        /// selectedIndex picks which entry of clo.OutputData goes on the pen and is used only for
        /// CLO and PROFILED_CLO; clo may be null for the other types.
        /// </summary>
        public bool WriteAsync(string configName, ProfileFile[] profiles, MappointFile mappoint, ushort[] diff,
            ushort[] deltasFromSunset, CloConfiguration clo, int selectedIndex, ConfigType type, bool verify)
        {
            return Start(delegate
            {
                ErrorCodes? error = null;
                try
                {
                    // Building sits inside the try, so a null clo or a bad selectedIndex for a CLO
                    // type, or a non-null profiles array shorter than four, is reported as
                    // WriteFromUsbError.
                    byte[] image = BuildImage(configName, profiles, mappoint, diff, deltasFromSunset, clo, selectedIndex, type);
                    File.WriteAllBytes(ImagePath, image);
                    if (verify)
                    {
                        // Without a captured context this handler runs here on the worker before
                        // the read-back, and an exception from it lands in the catch below; with a
                        // context it is only posted, so it may run after the comparison.
                        Raise(() => WriteVerifying);
                        // StructuralEqualityComparer compares the two arrays element by element; a
                        // differing byte or length gives DataNotValid rather than an exception.
                        if (!StructuralComparisons.StructuralEqualityComparer.Equals(image, File.ReadAllBytes(ImagePath)))
                            error = ErrorCodes.DataNotValid;
                    }
                }
                catch (Exception)
                {
                    error = ErrorCodes.WriteFromUsbError;
                }
                Finish(() => WriteDone, error);
            });
        }

        public bool Erase()
        {
            return Start(delegate
            {
                ErrorCodes? error = null;
                try
                {
                    // File.Delete does not throw for a missing file, so erasing a pen that holds
                    // no image still ends in EraseDone.
                    File.Delete(ImagePath);
                }
                catch (Exception)
                {
                    error = ErrorCodes.EraseError;
                }
                Finish(() => EraseDone, error);
            });
        }

        /// <summary>
        /// False with no pen or while another operation runs; else runs work on a worker thread.
        /// </summary>
        private bool Start(ThreadStart work)
        {
            // The status check comes first, so a disconnected pen never touches busy;
            // CompareExchange moves busy from 0 to 1 in one step, so of two racing callers only
            // one starts.
            if (status != ConnectionStatus.Connected || Interlocked.CompareExchange(ref busy, 1, 0) != 0)
                return false;
            Thread t = new Thread(work);
            // A background thread does not keep the process alive if it exits during an operation.
            t.IsBackground = true;
            t.Start();
            return true;
        }

        private void Finish(Func<EventHandler> done, ErrorCodes? error)
        {
            // The flag is cleared before the event is raised, so a done or Error handler can start
            // the next operation at once.
            Interlocked.Exchange(ref busy, 0);
            if (error.HasValue)
                RaiseError(error.Value);
            else
                Raise(done);
        }

        /// <summary>
        /// A missing image counts as an invalid file, like a malformed one, while any other failure
        /// to read it is a USB read error. A parse failure leaves the previous read's results in
        /// place, because ReadImage assigns nothing until it has succeeded.
        /// </summary>
        private void DoRead()
        {
            byte[] image;
            try
            {
                image = File.ReadAllBytes(ImagePath);
            }
            catch (FileNotFoundException)
            {
                // done may be null here because Finish uses it only when there is no error.
                Finish(null, ErrorCodes.InvalidFileFromPen);
                return;
            }
            catch (Exception)
            {
                Finish(null, ErrorCodes.ReadFromUsbError);
                return;
            }
            try
            {
                ReadImage(image);
            }
            catch (Exception)
            {
                Finish(null, ErrorCodes.InvalidFileFromPen);
                return;
            }
            Finish(() => ReadDone, null);
        }

        /// <summary>
        /// Image layout: 4 x (present byte, ProfileFile), the MappointFile, the name in
        /// 12 Latin-1 bytes, present byte + 122 UInt16 Diff, present byte + 122 UInt16 Deltas, the
        /// type byte, and for the CLO types the CLO block (see WriteClo).
        /// </summary>
        private static byte[] BuildImage(string configName, ProfileFile[] profiles, MappointFile mappoint, ushort[] diff,
            ushort[] deltas, CloConfiguration clo, int selectedIndex, ConfigType type)
        {
            // As ReadImage reads them, the location takes 7 bytes (two Int16 degrees, two minute
            // bytes, one signed offset), the name 12, and each days block 1 + 122 x 2 = 245.
            MemoryStream ms = new MemoryStream();
            using (BinaryWriter w = new BinaryWriter(ms))
            {
                for (int i = 0; i < NUM_PROFILES; i++)
                {
                    // A null array or null entry is written as absent but still with a default
                    // ProfileFile's bytes, so every slot has the same length and the reader can
                    // step over it.
                    ProfileFile p = profiles == null ? null : profiles[i];
                    // BinaryWriter stores a bool as one byte, 1 or 0, which ReadPresent checks on
                    // the way back.
                    w.Write(p != null);
                    if (p == null)
                        p = new ProfileFile();
                    w.Write(p.IntervalNum);
                    // One fewer duration than dimming values: MAX_INTERVALS - 1 durations, then
                    // MAX_INTERVALS dimming bytes.
                    for (int j = 0; j < ProfileFile.MAX_INTERVALS - 1; j++)
                        w.Write(p.MinuteDuration[j]);
                    for (int j = 0; j < ProfileFile.MAX_INTERVALS; j++)
                        w.Write(p.DimmingValue[j]);
                }
                // A null location writes a default MappointFile's values; the reader always builds
                // a location, so such a pen reads back with that default and not null.
                MappointFile m = mappoint ?? new MappointFile();
                w.Write(m.LatitudeDegree);
                w.Write(m.LatitudeMinutes);
                w.Write(m.LongitudeDegree);
                w.Write(m.LongitudeMinutes);
                w.Write(m.OffsetToUTC);
                WriteFixed(w, configName, CONFIG_NAME_SIZE);
                WriteDays(w, diff);
                WriteDays(w, deltas);
                // The type byte follows the fixed part so the reader knows whether a CLO block
                // comes next.
                w.Write((byte)type);
                if (type == ConfigType.CLO || type == ConfigType.PROFILED_CLO)
                    WriteClo(w, clo, selectedIndex);
            }
            return ms.ToArray();
        }

        /// <summary>
        /// CLO block: the chosen output's ProductLineID and OpticID, ProductCode and
        /// EvvanixProductCode (length-prefixed), a flags byte (Dimmeration 1, Enec 2, Evvanix 4,
        /// CPI 8, Economic 16), TColor, Flux, TAmb, HDay, YearMax, the LLMF, LMF and LSF bytes,
        /// LedLifeTime, ProjectName in 15 Latin-1 bytes, then the count and yearly Current of the
        /// chosen output.
        /// </summary>
        private static void WriteClo(BinaryWriter w, CloConfiguration clo, int selectedIndex)
        {
            // The chosen entry must exist; its own ProductLineID and OpticID go on the pen, not
            // the configuration's top-level ones.
            CloOutData chosen = clo.OutputData[selectedIndex];
            w.Write(chosen.ProductLineID);
            w.Write(chosen.OpticID);
            // BinaryWriter writes a length prefix followed by UTF-8 bytes, which ReadString
            // reverses; null is written as an empty string and reads back as one.
            w.Write(clo.ProductCode ?? "");
            w.Write(clo.EvvanixProductCode ?? "");
            // For example, Enec, Evvanix and CPI set give 2 | 4 | 8 = 14.
            w.Write((byte)((clo.Dimmeration ? 1 : 0) | (clo.Enec ? 2 : 0) | (clo.Evvanix ? 4 : 0)
                | (clo.CPI ? 8 : 0) | (clo.Economic ? 16 : 0)));
            w.Write(clo.TColor);
            w.Write(clo.Flux);
            w.Write(clo.TAmb);
            w.Write(clo.HDay);
            w.Write(clo.YearMax);
            // The three maintenance factors go as byte hundredths, e.g. an LMF of 0.85 as 85, so
            // only two decimals survive the trip.
            w.Write(clo.ByteLLMF);
            w.Write(clo.ByteLMF);
            w.Write(clo.ByteLSF);
            w.Write(clo.LedLifeTime);
            WriteFixed(w, clo.ProjectName, CloConfiguration.PROJECT_NAME_MAX_SIZE);
            CloYearData[] years = chosen.YearData;
            // One count byte tells ReadClo how many currents follow.
            w.Write((byte)years.Length);
            foreach (CloYearData y in years)
                w.Write(y.Current);
        }

        private static void WriteFixed(BinaryWriter w, string s, int size)
        {
            byte[] b = new byte[size];
            // Latin-1 gives one byte per character; at most size characters are encoded into the
            // zeroed buffer, so shorter strings end in zero padding that ReadFixed trims.
            Encoding.GetEncoding(28591).GetBytes(s ?? "", 0, Math.Min((s ?? "").Length, size), b, 0);
            w.Write(b);
        }

        private static void WriteDays(BinaryWriter w, ushort[] days)
        {
            // The presence byte is followed by all 122 values even when days is null (written as
            // zeros), so the block is always 245 bytes; a non-null array needs at least 122
            // entries.
            w.Write(days != null);
            for (int i = 0; i < DAYS; i++)
                w.Write(days == null ? (ushort)0 : days[i]);
        }

        /// <summary>
        /// Parses the whole image first and assigns the read properties only when it is well formed.
        /// </summary>
        private void ReadImage(byte[] image)
        {
            using (BinaryReader r = new BinaryReader(new MemoryStream(image)))
            {
                // Absent slots are still parsed to move past their bytes, then left null.
                ProfileFile[] readProfiles = new ProfileFile[NUM_PROFILES];
                for (int i = 0; i < NUM_PROFILES; i++)
                {
                    bool present = ReadPresent(r);
                    ProfileFile p = new ProfileFile();
                    p.IntervalNum = r.ReadByte();
                    for (int j = 0; j < ProfileFile.MAX_INTERVALS - 1; j++)
                        p.MinuteDuration[j] = r.ReadInt16();
                    for (int j = 0; j < ProfileFile.MAX_INTERVALS; j++)
                        p.DimmingValue[j] = r.ReadByte();
                    if (present)
                        readProfiles[i] = p;
                }
                // The pen always holds the location bytes, so a read always returns a location.
                MappointFile m = new MappointFile();
                m.LatitudeDegree = r.ReadInt16();
                m.LatitudeMinutes = r.ReadByte();
                m.LongitudeDegree = r.ReadInt16();
                m.LongitudeMinutes = r.ReadByte();
                m.OffsetToUTC = r.ReadSByte();
                string readName = ReadFixed(r, CONFIG_NAME_SIZE);
                ushort[] readDiff = ReadDays(r);
                ushort[] readDeltas = ReadDays(r);
                ConfigType type = (ConfigType)r.ReadByte();
                // Bytes beyond the four defined values are rejected here instead of being carried
                // as an unknown type.
                if (!Enum.IsDefined(typeof(ConfigType), type))
                    throw new InvalidDataException();
                byte[] clo = null;
                if (type == ConfigType.CLO || type == ConfigType.PROFILED_CLO)
                {
                    // The CLO block is parsed once to check it and find its end, then exactly
                    // those bytes are copied for CloConfig to parse again later.
                    int start = (int)r.BaseStream.Position;
                    ReadClo(r);
                    clo = new byte[r.BaseStream.Position - start];
                    Array.Copy(image, start, clo, 0, clo.Length);
                }
                // Trailing bytes are rejected here; a short image has already failed with
                // EndOfStreamException in one of the reads above.
                if (r.BaseStream.Position != image.Length)
                    throw new InvalidDataException();

                // Nothing is assigned before this point, so any exception above leaves the
                // previous read intact.
                configName = readName;
                profiles = readProfiles;
                mappoint = m;
                diff = readDiff;
                deltas = readDeltas;
                loadedConfigType = type;
                cloImage = clo;
            }
        }

        /// <summary>
        /// Reads the block in WriteClo's order into a new configuration; the line and optic from
        /// the image serve as both the configuration's and its single output's.
        /// </summary>
        private static CloConfiguration ReadClo(BinaryReader r)
        {
            CloConfiguration clo = new CloConfiguration();
            clo.ProductLineID = r.ReadUInt16();
            clo.OpticID = r.ReadByte();
            clo.ProductCode = r.ReadString();
            clo.EvvanixProductCode = r.ReadString();
            byte flags = r.ReadByte();
            clo.Dimmeration = (flags & 1) != 0;
            clo.Enec = (flags & 2) != 0;
            clo.Evvanix = (flags & 4) != 0;
            clo.CPI = (flags & 8) != 0;
            clo.Economic = (flags & 16) != 0;
            clo.TColor = r.ReadInt32();
            clo.Flux = r.ReadUInt16();
            clo.TAmb = r.ReadSByte();
            clo.HDay = r.ReadByte();
            clo.YearMax = r.ReadByte();
            clo.ByteLLMF = r.ReadByte();
            clo.ByteLMF = r.ReadByte();
            clo.ByteLSF = r.ReadByte();
            clo.LedLifeTime = r.ReadInt32();
            clo.ProjectName = ReadFixed(r, CloConfiguration.PROJECT_NAME_MAX_SIZE);
            CloOutData output = new CloOutData();
            output.ProductLineID = clo.ProductLineID;
            output.OpticID = clo.OpticID;
            // Only the line, optic and yearly currents come from the image; the output's other
            // values keep their defaults.
            output.YearData = new CloYearData[r.ReadByte()];
            for (int i = 0; i < output.YearData.Length; i++)
                output.YearData[i].Current = r.ReadUInt16();
            clo.OutputData = new CloOutData[] { output };
            return clo;
        }

        private static bool ReadPresent(BinaryReader r)
        {
            byte b = r.ReadByte();
            // Only 0 and 1 are valid presence bytes; anything else marks the image invalid.
            if (b > 1)
                throw new InvalidDataException();
            return b == 1;
        }

        private static string ReadFixed(BinaryReader r, int size)
        {
            byte[] b = r.ReadBytes(size);
            // ReadBytes returns fewer bytes at the end of the stream instead of throwing, so the
            // length is checked here.
            if (b.Length != size)
                throw new EndOfStreamException();
            // TrimEnd drops the zero padding written by WriteFixed.
            return Encoding.GetEncoding(28591).GetString(b).TrimEnd('\0');
        }

        private static ushort[] ReadDays(BinaryReader r)
        {
            bool present = ReadPresent(r);
            ushort[] days = new ushort[DAYS];
            for (int i = 0; i < DAYS; i++)
                days[i] = r.ReadUInt16();
            // All 122 values are consumed even when absent, keeping the reader in step with
            // WriteDays.
            return present ? days : null;
        }

        /// <summary>
        /// Timer callback: connects when the identity file appears, disconnects when it goes.
        /// </summary>
        private void Poll(object state)
        {
            // Timer callbacks can overlap when a poll is slow; a tick that finds the lock taken is
            // skipped instead of waiting.
            if (!Monitor.TryEnter(pollLock))
                return;
            try
            {
                if (File.Exists(IdentityPath))
                {
                    // rejected stops a bad identity file from being parsed and reported again
                    // every second; it is cleared only when the file goes away.
                    if (status == ConnectionStatus.Disconnected && !rejected)
                        Connect();
                }
                else
                {
                    // Removal clears rejected, so the next identity file is parsed afresh.
                    rejected = false;
                    if (status == ConnectionStatus.Connected)
                    {
                        // Name and modes return to their no-pen values; the last read's results
                        // are left as they are.
                        name = "";
                        cloModeEnabled = true;
                        midnightModeEnabled = true;
                        status = ConnectionStatus.Disconnected;
                        Raise(() => Disconnected);
                    }
                }
            }
            finally
            {
                Monitor.Exit(pollLock);
            }
        }

        private void Connect()
        {
            // Connecting is raised for every attempt before parsing, so it is always followed by
            // Connected or an Error.
            Raise(() => Connecting);
            string[] lines;
            try
            {
                lines = File.ReadAllLines(IdentityPath);
            }
            catch (Exception)
            {
                // An unreadable identity file is reported as PortOpenError and not retried until
                // the file disappears.
                rejected = true;
                RaiseError(ErrorCodes.PortOpenError);
                return;
            }
            Dictionary<string, string> keys = new Dictionary<string, string>();
            bool valid = true;
            foreach (string line in lines)
            {
                string l = line.Trim();
                if (l.Length == 0 || l.StartsWith("#"))
                    continue;
                // The first '=' splits the line, so a value may itself contain '='.
                int eq = l.IndexOf('=');
                if (eq < 0)
                {
                    valid = false;
                    break;
                }
                // Keys are trimmed and lower-cased, so "CLO = Yes" counts as clo; a repeated key
                // keeps its last value.
                keys[l.Substring(0, eq).Trim().ToLowerInvariant()] = l.Substring(eq + 1).Trim();
            }
            string penName, clo, midnight;
            // Exactly the three keys name, clo and midnight must be present, with name non-empty
            // and the other two yes or no in any case; clo=maybe, for example, fails with
            // TypeError.
            if (!valid || keys.Count != 3 || !keys.TryGetValue("name", out penName) || penName.Length == 0
                || !keys.TryGetValue("clo", out clo) || !keys.TryGetValue("midnight", out midnight)
                || !IsYesNo(clo) || !IsYesNo(midnight))
            {
                rejected = true;
                RaiseError(ErrorCodes.TypeError);
                return;
            }
            name = penName;
            // Anything other than yes here means no, since IsYesNo has already passed.
            cloModeEnabled = clo.ToLowerInvariant() == "yes";
            midnightModeEnabled = midnight.ToLowerInvariant() == "yes";
            // status is set before Connected is raised, so a Connected handler can start a read at
            // once.
            status = ConnectionStatus.Connected;
            Raise(() => Connected);
        }

        private static bool IsYesNo(string value)
        {
            string v = value.ToLowerInvariant();
            return v == "yes" || v == "no";
        }

        /// <summary>
        /// The handler is looked up when the event is delivered, so a handler added right after
        /// the constructor still gets events posted before.
        /// </summary>
        private void Raise(Func<EventHandler> handler)
        {
            Post(delegate
            {
                EventHandler h = handler();
                if (h != null)
                    h(this, EventArgs.Empty);
            });
        }

        private void RaiseError(ErrorCodes code)
        {
            // The args are built here, on the raising thread, and shared by all handlers.
            ErrorEventArgs e = new ErrorEventArgs(code);
            Post(delegate
            {
                // Like Raise, reads the Error handlers at delivery rather than at posting.
                EventHandler<ErrorEventArgs> h = Error;
                if (h != null)
                    h(this, e);
            });
        }

        private void Post(SendOrPostCallback callback)
        {
            // With a context the callback is queued and this returns at once; without one it runs
            // synchronously on the current worker or timer thread.
            if (context != null)
                context.Post(callback, null);
            else
                callback(null);
        }

        #endregion
    }
}
