// Stand-in for the attendance terminal (a device, not software the program links): a fake
// terminal that listens on loopback TCP and answers the requests Dochádzkomer sends through
// its server mode (doch.ini SerialPort > 10, Server, Port1), or on a serial device (StartSerial,
// e.g. one end of a socat pty pair whose other end the program opens as COMn). Each request is 'b' (62h), an
// opcode and its arguments; each reply is 'b', the opcode and the payload, computed from the
// terminal's state (names, codes, records, clock, bells, display, key) and the request.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Ports;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace FakeTerminal
{
    /// <summary>One person slot of a bank: name and card code as the terminal stores them.</summary>
    public class Slot
    {
        public byte[] Name = new byte[16];
        /// <summary>16 nibbles 00..0F, one per hex digit of the card code.</summary>
        public byte[] Code = new byte[16];
        public byte Restriction;
        public bool IsEmpty { get { foreach (var b in Name) if (b != 0) return false; return true; } }
        public string NameText { get { return System.Text.Encoding.GetEncoding(1252).GetString(Name).TrimEnd('\0', ' '); } }
        public string CodeText { get { var s = ""; foreach (var b in Code) s += "0123456789ABCDEF"[b & 15]; return s; } }
    }

    /// <summary>One stamp held in a bank's memory.</summary>
    public class Record
    {
        public byte Type;
        public byte Slot;
        public DateTime Time;
    }

    public class Bank
    {
        public Slot[] Slots = new Slot[256];
        public List<Record> Records = new List<Record>();
        /// <summary>Used-slot count, as set by 14 and read by 15.</summary>
        public int UsedSlots;
        internal int Cursor;
        public Bank() { for (int i = 0; i < Slots.Length; i++) Slots[i] = new Slot(); }
    }

    /// <summary>A stamp not yet reported by the online poll (04).</summary>
    public class OnlineEvent
    {
        public int Bank;
        public byte Slot;
        public byte Type;
        public DateTime Time;
        public int Reader;
    }

    public class Terminal
    {
        /// <summary>Firmware version as major*100+minor (300 = 3.00). It decides the formats:
        /// from 300 (300, 301, 302, 310) record times count from the 1C base; 310 adds the weekday
        /// and access windows; below 203 the online reply is the old 8-byte one.</summary>
        public int Version = 300;
        public List<Bank> Banks = new List<Bank> { new Bank() };
        /// <summary>Firm name / hardware key field (0C, 0A); 16 zero bytes until the program writes it.</summary>
        public byte[] Key = new byte[16];
        /// <summary>Terminal clock = PC clock + ClockOffset (set by 09).</summary>
        public TimeSpan ClockOffset;
        /// <summary>Bells 1..13: [i,0] = HH, [i,1] = MM, BCD as sent.</summary>
        public byte[,] Bells = new byte[14, 2];
        /// <summary>Access windows 1..13 (version 3.10): mm HH mm HH, BCD as sent.</summary>
        public byte[,] AccessWindows = new byte[14, 4];
        /// <summary>Display windows 0..26: HH MM HH MM, BCD as sent.</summary>
        public byte[,] Display = new byte[27, 4];
        public Queue<OnlineEvent> Events = new Queue<OnlineEvent>();
        public int SelectedBank;
        /// <summary>BIO template pieces (1E) by (reader, piece) and committed blocks (1F).</summary>
        public Dictionary<string, byte[]> BioPieces = new Dictionary<string, byte[]>();
        public List<byte[]> BioCommits = new List<byte[]>();
        /// <summary>BIO finger lists (0D pindex + 30 bytes) by pindex.</summary>
        public Dictionary<int, byte[]> BioLists = new Dictionary<int, byte[]>();
        /// <summary>Every request received, as hex, for tests and the console.</summary>
        public List<string> Log = new List<string>();

        public bool IsNew { get { return Version == 300 || Version == 301 || Version == 302 || Version == 310; } }
        public bool IsOld { get { return Version < 203; } }
        public bool HasWeekday { get { return Version == 310; } }
        public DateTime Clock { get { return DateTime.Now + ClockOffset; } }

        TcpListener listener;
        SerialPort serial;
        Thread acceptThread;
        readonly List<TcpClient> clients = new List<TcpClient>();
        volatile bool running;

        /// <summary>The TCP port listened on (useful after Start(0)).</summary>
        public int Port { get; private set; }

        // ---------------- state helpers ----------------

        public Slot SlotAt(int bank, int slot) { lock (this) return Banks[bank].Slots[slot]; }

        /// <summary>Stores a stamp of the given slot; online = true also queues it for the 04 poll.</summary>
        public void AddRecord(int bank, int slot, byte type, DateTime time, bool online = false, int reader = 1)
        {
            lock (this)
            {
                Banks[bank].Records.Add(new Record { Type = type, Slot = (byte)slot, Time = time });
                if (online) Events.Enqueue(new OnlineEvent { Bank = bank, Slot = (byte)slot, Type = type, Time = time, Reader = reader });
            }
        }

        /// <summary>A card is shown: finds the slot holding the code (as written by 0D) and stores
        /// the stamp there, also for the online poll. False when no slot has the code.</summary>
        public bool Punch(string code, byte type, DateTime time, int reader = 1)
        {
            lock (this)
            {
                code = code.ToUpperInvariant().PadLeft(16, '0');
                for (int b = 0; b < Banks.Count; b++)
                    for (int s = 0; s < 256; s++)
                        if (!Banks[b].Slots[s].IsEmpty && Banks[b].Slots[s].CodeText == code)
                        {
                            AddRecord(b, s, type, time, true, reader);
                            return true;
                        }
                return false;
            }
        }

        /// <summary>Base of the record minutes (1C): midnight of the oldest stamp held, else of today
        /// on the terminal clock.</summary>
        public DateTime BaseTime
        {
            get
            {
                lock (this)
                {
                    DateTime min = Clock.Date;
                    foreach (var bank in Banks) foreach (var r in bank.Records) if (r.Time.Date < min) min = r.Time.Date;
                    foreach (var e in Events) if (e.Time.Date < min) min = e.Time.Date;
                    return min;
                }
            }
        }

        static byte Bcd(int v) { return (byte)((v / 10) * 16 + v % 10); }
        static int Weekday(DateTime t) { return ((int)t.DayOfWeek + 6) % 7; } // Monday = 0
        static int FromBcd(byte b) { return (b >> 4) * 10 + (b & 15); }

        // minutes of a stamp as the record / online formats carry them
        int Minutes(DateTime t)
        {
            if (IsNew) return Math.Max(0, (int)(t - BaseTime).TotalMinutes);
            return Math.Max(0, (int)(t - new DateTime(t.Year, 1, 1)).TotalMinutes);
        }

        // ---------------- protocol ----------------

        /// <summary>Length of a request with this opcode; 0 = decided by its length on the wire
        /// (09, 0B, 0D), -1 = unknown opcode.</summary>
        public static int RequestLength(byte op)
        {
            switch (op)
            {
                case 0x01: case 0x02: case 0x04: case 0x07: case 0x08: case 0x0C:
                case 0x12: case 0x15: case 0x17: case 0x1C: return 2;
                case 0x05: case 0x06: case 0x14: case 0x16: case 0x18: case 0x19: return 3;
                case 0x1D: return 4;
                case 0x1F: return 6;
                case 0x10: return 7;
                case 0x0A: return 18;
                case 0x0E: return 19;
                case 0x1E: return 20;
                case 0x09: case 0x0B: case 0x0D: return 0;
                default: return -1;
            }
        }

        /// <summary>Longest form of a variable-length request.</summary>
        public static int MaxLength(byte op) { return op == 0x09 ? 9 : op == 0x0B ? 7 : op == 0x0D ? 33 : 2; }

        /// <summary>Answers one whole request ('b', opcode, arguments). Null = no answer.</summary>
        public byte[] Handle(byte[] q)
        {
            lock (this)
            {
                Log.Add(BitConverter.ToString(q).Replace("-", " "));
                if (q.Length < 2 || q[0] != 0x62) return null;
                byte op = q[1];
                Bank bank = Banks[Math.Min(SelectedBank, Banks.Count - 1)];
                var r = new List<byte> { 0x62, op };
                switch (op)
                {
                    case 0x01: r.Add((byte)(Version / 100)); r.Add((byte)(Version % 100)); break;
                    case 0x17: r.Add((byte)Banks.Count); break;
                    case 0x16:
                        if (q.Length < 3) return null;
                        SelectedBank = q[2] < Banks.Count ? q[2] : SelectedBank;
                        Banks[Math.Min(SelectedBank, Banks.Count - 1)].Cursor = 0;
                        break;
                    case 0x0C: r.AddRange(Key); break;
                    case 0x0A: Array.Copy(q, 2, Key, 0, 16); break;
                    case 0x1C: AddDate(r, BaseTime, false); break;
                    case 0x02: AddDate(r, Clock, HasWeekday); break;
                    case 0x07:
                        bank.Cursor = 0;
                        r.Add((byte)(bank.Records.Count >> 8)); r.Add((byte)(bank.Records.Count & 255));
                        break;
                    case 0x08:
                        for (int i = 0; i < 4; i++)
                        {
                            if (bank.Cursor < bank.Records.Count)
                            {
                                Record rec = bank.Records[bank.Cursor++];
                                int m = Minutes(rec.Time);
                                r.Add(IsNew ? rec.Type : (byte)(((m >> 16) << 4) | (rec.Type & 15)));
                                r.Add(rec.Slot); r.Add((byte)(m & 255)); r.Add((byte)((m >> 8) & 255));
                            }
                            else r.AddRange(new byte[4]);
                        }
                        break;
                    case 0x12: bank.Records.Clear(); bank.Cursor = 0; break;
                    case 0x09:
                        {
                            if (q.Length < 8) return null;
                            var t = new DateTime(2000 + FromBcd(q[7]), FromBcd(q[6]), FromBcd(q[5]), FromBcd(q[4]), FromBcd(q[3]), FromBcd(q[2]));
                            ClockOffset = t - DateTime.Now;
                            DateTime c = Clock;
                            AddDate(r, c, true);
                            r.Add(Bcd(c.Second));
                            break;
                        }
                    case 0x0D:
                        if (q.Length == 2) { AddDate(r, Clock, HasWeekday); if (HasWeekday) r.Add(0); }
                        else if (q.Length == 19) Array.Copy(q, 3, bank.Slots[q[2]].Code, 0, 16);
                        else if (q.Length == 33) { var l = new byte[30]; Array.Copy(q, 3, l, 0, 30); BioLists[q[2]] = l; }
                        else return null;
                        break;
                    case 0x0E: Array.Copy(q, 3, bank.Slots[q[2]].Name, 0, 16); break;
                    case 0x14: bank.UsedSlots = q[2]; break;
                    case 0x15: r.Add((byte)bank.UsedSlots); break;
                    case 0x1D: bank.Slots[q[2]].Restriction = q[3]; break;
                    case 0x06:
                        {
                            Slot s = bank.Slots[q[2]];
                            if (s.IsEmpty) { r.Add(0xFF); r.AddRange(new byte[16]); }
                            else { r.Add(0); r.AddRange(s.Name); }
                            break;
                        }
                    case 0x05: r.AddRange(bank.Slots[q[2]].Code); break;
                    case 0x0B:
                        if (q.Length == 5 && q[2] < 14) { Bells[q[2], 0] = q[3]; Bells[q[2], 1] = q[4]; }
                        else if (q.Length == 7 && q[2] < 14) for (int i = 0; i < 4; i++) AccessWindows[q[2], i] = q[3 + i];
                        else return null;
                        break;
                    case 0x18:
                        if (q[2] >= 14) return null;
                        r.Add(Bells[q[2], 0]); r.Add(Bells[q[2], 1]);
                        break;
                    case 0x10:
                        if (q[2] >= 27) return null;
                        for (int i = 0; i < 4; i++) Display[q[2], i] = q[3 + i];
                        break;
                    case 0x19:
                        if (q[2] >= 27) return null;
                        for (int i = 0; i < 4; i++) r.Add(Display[q[2], i]);
                        break;
                    case 0x04:
                        if (Events.Count == 0) { r.AddRange(new byte[IsOld ? 6 : 7]); break; }
                        {
                            OnlineEvent e = Events.Dequeue();
                            int m = Minutes(e.Time);
                            r.Add(1);
                            r.Add(IsNew ? e.Type : (byte)(((m >> 16) << 4) | (e.Type & 15)));
                            r.Add(e.Slot); r.Add((byte)(m & 255)); r.Add((byte)((m >> 8) & 255));
                            if (!IsOld) r.Add((byte)e.Bank);
                            r.Add((byte)(80 + e.Reader));
                        }
                        break;
                    case 0x1E:
                        {
                            var piece = new byte[16]; Array.Copy(q, 4, piece, 0, 16);
                            BioPieces[q[2] + "/" + q[3]] = piece;
                            r.Add(1);
                            break;
                        }
                    case 0x1F:
                        {
                            var c = new byte[4]; Array.Copy(q, 2, c, 0, 4);
                            BioCommits.Add(c);
                            r.Add(1);
                            break;
                        }
                    default: return null;
                }
                return r.ToArray();
            }
        }

        // mm hh DD MM YY [wd], BCD
        static void AddDate(List<byte> r, DateTime t, bool weekday)
        {
            r.Add(Bcd(t.Minute)); r.Add(Bcd(t.Hour)); r.Add(Bcd(t.Day)); r.Add(Bcd(t.Month)); r.Add(Bcd(t.Year % 100));
            if (weekday) r.Add((byte)Weekday(t));
        }

        // ---------------- transport ----------------

        /// <summary>Listens on 127.0.0.1:port (0 = any free port, see Port).</summary>
        public void Start(int port)
        {
            listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Port = ((IPEndPoint)listener.LocalEndpoint).Port;
            running = true;
            acceptThread = new Thread(AcceptLoop) { IsBackground = true, Name = "FakeTerminal" };
            acceptThread.Start();
        }

        /// <summary>Serves the requests arriving on a serial device at 9600 baud, 8N1.</summary>
        public void StartSerial(string device)
        {
            var p = new SerialPort(device, 9600, Parity.None, 8, StopBits.One);
            p.Open();
            serial = p;
            running = true;
            acceptThread = new Thread(() => Serve(() => p.BaseStream, us => SerialData(p, us))) { IsBackground = true, Name = "FakeTerminal" };
            acceptThread.Start();
        }

        static bool SerialData(SerialPort p, int us)
        {
            for (var w = System.Diagnostics.Stopwatch.StartNew(); w.Elapsed.TotalMilliseconds * 1000 < us; Thread.Sleep(1))
                if (p.BytesToRead > 0) return true;
            return false;
        }

        public void Stop()
        {
            running = false;
            if (acceptThread != null && serial != null) acceptThread.Join(1000);
            if (serial != null) serial.Close();
            if (listener != null) try { listener.Stop(); } catch (Exception) { }
            lock (clients) { foreach (var c in clients) c.Close(); clients.Clear(); }
            if (acceptThread != null) acceptThread.Join(1000);
        }

        void AcceptLoop()
        {
            while (running)
            {
                TcpClient c;
                try { c = listener.AcceptTcpClient(); } catch (Exception) { return; }
                c.NoDelay = true;
                lock (clients) clients.Add(c);
                new Thread(() => { using (c) Serve(c.GetStream, us => c.Client.Poll(us, SelectMode.SelectRead)); lock (clients) clients.Remove(c); }) { IsBackground = true }.Start();
            }
        }

        // A request ends when its opcode's length is reached; the variable ones (09, 0B, 0D) end
        // at their longest form or after 30 ms of silence. dataWithin(us) tells whether bytes
        // (or the end of the stream) arrive within us microseconds. open() is called inside the try:
        // a client that Stop closes first ends its thread quietly.
        void Serve(Func<Stream> open, Func<int, bool> dataWithin)
        {
            var buf = new List<byte>();
            var chunk = new byte[512];
            try
            {
                var ns = open();
                while (running)
                {
                    if (buf.Count > 0 && buf[0] != 0x62) { buf.RemoveAt(0); continue; }
                    int need = buf.Count >= 2 ? RequestLength(buf[1]) : 2;
                    if (buf.Count >= 2 && need > 0 && buf.Count >= need)
                    {
                        Answer(ns, buf, need);
                        continue;
                    }
                    if (buf.Count >= 2 && need == 0 && buf.Count >= MaxLength(buf[1]))
                    {
                        Answer(ns, buf, MaxLength(buf[1]));
                        continue;
                    }
                    bool waitSilence = buf.Count >= 2 && need <= 0;
                    if (!dataWithin(waitSilence ? 30000 : 100000))
                    {
                        if (!waitSilence) continue;
                        if (need == 0) Answer(ns, buf, buf.Count);
                        else { lock (this) Log.Add(BitConverter.ToString(buf.ToArray()).Replace("-", " ") + " (unknown)"); buf.Clear(); }
                        continue;
                    }
                    int n = ns.Read(chunk, 0, chunk.Length);
                    if (n <= 0) break;
                    for (int i = 0; i < n; i++) buf.Add(chunk[i]);
                }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
            catch (SocketException) { }
            catch (InvalidOperationException) { }
        }

        void Answer(Stream ns, List<byte> buf, int len)
        {
            byte[] q = buf.GetRange(0, len).ToArray();
            buf.RemoveRange(0, len);
            byte[] reply = Handle(q);
            if (reply != null) ns.Write(reply, 0, reply.Length);
        }
    }
}
