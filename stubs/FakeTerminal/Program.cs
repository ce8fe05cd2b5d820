// Stand-in for the attendance terminal: console front end of the fake terminal (Terminal.cs).
// Usage: FakeTerminal [port] [state-file]
//   port        TCP port on 127.0.0.1 (default 1551, the program's Port1 default)
//   state-file  lines run as commands at start (see below); '#' starts a comment
// Commands (also typed on standard input while it runs):
//   version 300                      firmware version major*100+minor
//   banks 2                          number of memory banks
//   slot <bank> <slot> <code16> <name>   a person in a slot
//   record <bank> <slot> <type> <yyyy-MM-dd HH:mm>   a stamp in memory
//   punch <code16> <type> [yyyy-MM-dd HH:mm]         a card shown now (stored and reported online)
//   show                             prints the state;  quit  stops
using System;
using System.Globalization;
using System.IO;
using System.Text;

namespace FakeTerminal
{
    public static class Program
    {
        public static int Main(string[] args)
        {
            int port = args.Length > 0 ? int.Parse(args[0], CultureInfo.InvariantCulture) : 1551;
            var t = new Terminal();
            if (args.Length > 1)
                foreach (string line in File.ReadAllLines(args[1])) Run(t, line);
            t.Start(port);
            Console.WriteLine("Fake terminal listening on 127.0.0.1:" + t.Port);
            string cmd;
            while ((cmd = Console.ReadLine()) != null)
            {
                if (cmd.Trim() == "quit") break;
                try { Run(t, cmd); } catch (Exception e) { Console.WriteLine(e.Message); }
            }
            if (cmd == null) System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
            t.Stop();
            return 0;
        }

        /// <summary>Runs one command line against the terminal's state.</summary>
        public static void Run(Terminal t, string line)
        {
            int hash = line.IndexOf('#');
            if (hash >= 0) line = line.Substring(0, hash);
            string[] w = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            if (w.Length == 0) return;
            CultureInfo ci = CultureInfo.InvariantCulture;
            switch (w[0].ToLowerInvariant())
            {
                case "version": lock (t) t.Version = int.Parse(w[1], ci); break;
                case "banks":
                    lock (t) { int n = int.Parse(w[1], ci); while (t.Banks.Count < n) t.Banks.Add(new Bank()); while (t.Banks.Count > n) t.Banks.RemoveAt(t.Banks.Count - 1); }
                    break;
                case "slot":
                    lock (t)
                    {
                        Slot s = t.Banks[int.Parse(w[1], ci)].Slots[int.Parse(w[2], ci)];
                        string code = w[3].ToUpperInvariant().PadLeft(16, '0');
                        for (int i = 0; i < 16; i++) s.Code[i] = (byte)"0123456789ABCDEF".IndexOf(code[i]);
                        byte[] name = Encoding.GetEncoding(1252).GetBytes(string.Join(" ", w, 4, w.Length - 4).PadRight(16));
                        Array.Copy(name, s.Name, 16);
                    }
                    break;
                case "record":
                    t.AddRecord(int.Parse(w[1], ci), int.Parse(w[2], ci), byte.Parse(w[3], ci),
                        DateTime.ParseExact(w[4] + " " + w[5], "yyyy-MM-dd HH:mm", ci));
                    break;
                case "punch":
                    DateTime when = w.Length >= 5 ? DateTime.ParseExact(w[3] + " " + w[4], "yyyy-MM-dd HH:mm", ci) : t.Clock;
                    if (!t.Punch(w[1], byte.Parse(w[2], ci), when)) Console.WriteLine("unknown card " + w[1]);
                    break;
                case "show":
                    lock (t)
                    {
                        Console.WriteLine("version " + t.Version + ", clock " + t.Clock.ToString("yyyy-MM-dd HH:mm:ss", ci) + ", key " + BitConverter.ToString(t.Key));
                        for (int b = 0; b < t.Banks.Count; b++)
                        {
                            Bank bank = t.Banks[b];
                            Console.WriteLine("bank " + b + ": used slots " + bank.UsedSlots + ", records " + bank.Records.Count);
                            for (int s = 0; s < 256; s++)
                                if (!bank.Slots[s].IsEmpty) Console.WriteLine("  slot " + s + " " + bank.Slots[s].CodeText + " " + bank.Slots[s].NameText);
                            foreach (Record r in bank.Records) Console.WriteLine("  record slot " + r.Slot + " type " + r.Type + " " + r.Time.ToString("yyyy-MM-dd HH:mm", ci));
                        }
                    }
                    break;
                default: Console.WriteLine("unknown command " + w[0]); break;
            }
        }
    }
}
