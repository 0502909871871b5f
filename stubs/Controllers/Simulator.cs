// Stand-in for the door, car-park, lift and I/O controllers (DAC100, DAC200, CPA300, LAC500,
// IOB500) and the terminal servers they sit behind. Each terminal server is a TCP listener on its
// own loopback address, port 4001, the port the communication server dials. Frames in are
// "$" + unit (2 digits, "16" for unit 16, "00" for a broadcast) + "1" + code (2 letters) + data +
// checksum (2 hex digits, sum of the data characters mod 256; absent when there is no data) + CR.
// Each command is answered on the link it came in on with "$" + unit + the command code + reply
// data + CR, which is what the server's reply parsing (MProcesses ProcessDeviceData) reads:
//   card add  (AC/AE/AF/AX) -> one status character, "A" added or "U" updated
//   card delete (DC)        -> "D" deleted or "N" not found
//   poll (PT)               -> "2PT" + door status (2 digits) when nothing is stored, else
//                              "2PT" + status + ss + yyMMdd + HHmm + card(6) + code(2) + checksum
//   move pointer (MP)       -> drops the event last reported by PT
//   information (IF)        -> 20 characters + checksum; card count (TC), pointer (DP) -> 4 digits + checksum
//   security (SC)           -> the bare code; the unit stores a Security ON (21, data 00) or OFF (22, data 01) transaction
//   everything else         -> the bare code (the server reports it as OK)
// A frame whose checksum is wrong gets no answer, so the server times out and retries.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace ControllerSim
{
    /// <summary>One transaction a unit holds until the server moves its pointer past it.</summary>
    public class UnitEvent
    {
        public DateTime Time;
        public string Card;
        public string Code;
    }

    /// <summary>The state of one controller unit behind a terminal server.</summary>
    public class Unit
    {
        public const int StatusReaderOk = 0x01, StatusDoorOpen = 0x02, StatusAlarm = 0x04, StatusSecurity = 0x10;
        static readonly string[] AlarmCodes = { "07", "08", "19", "20", "24", "25" };

        public readonly int Number;
        public readonly string Model;
        public readonly Dictionary<string, string> Cards = new Dictionary<string, string>();
        public readonly List<UnitEvent> Events = new List<UnitEvent>();
        public TimeSpan ClockOffset = TimeSpan.Zero;
        public int Status = StatusReaderOk;

        public Unit(int number, string model)
        {
            Number = number;
            Model = model.ToUpperInvariant();
        }

        public DateTime Clock => DateTime.Now + ClockOffset;

        public string ModelName
        {
            get
            {
                switch (Model)
                {
                    case "01": return "DAC100";
                    case "02": case "05": case "08": return "DAC200";
                    case "03": case "06": case "09": return "CPA300";
                    case "04": case "07": case "0A": return "LAC500";
                    case "0B": return "IOB500";
                    default: return "UNKNWN";
                }
            }
        }

        /// <summary>Model, firmware, build date and serial: 20 characters, as the IF reply carries them.</summary>
        public string Information
        {
            get
            {
                string version = ModelName == "LAC500" ? "310" : "200";
                return (ModelName + version + "010124" + Number.ToString("0000")).PadRight(20);
            }
        }

        public void AddEvent(string code, string card)
        {
            Events.Add(new UnitEvent { Time = Clock, Card = card, Code = code });
            if (AlarmCodes.Contains(code)) Status |= StatusAlarm;
        }

        /// <summary>A card at the reader: valid when the card is in the unit's card database.</summary>
        public string Swipe(string card, bool outReader)
        {
            string code = Cards.ContainsKey(card) ? (outReader ? "02" : "01") : (outReader ? "04" : "03");
            AddEvent(code, card);
            return code;
        }
    }

    /// <summary>A terminal server: one listener on an address, port 4001, with its units.</summary>
    public class TerminalServer
    {
        public const int Port = 4001;
        public readonly string Address;
        public readonly Dictionary<int, Unit> Units = new Dictionary<int, Unit>();
        readonly object gate;
        readonly Action<string> log;
        TcpListener listener;
        readonly List<TcpClient> links = new List<TcpClient>();
        volatile bool running;

        public TerminalServer(string address, object gate, Action<string> log)
        {
            Address = address;
            this.gate = gate;
            this.log = log;
        }

        public void Start()
        {
            listener = new TcpListener(IPAddress.Parse(Address), Port);
            listener.Start();
            running = true;
            new Thread(AcceptLoop) { IsBackground = true, Name = "accept " + Address }.Start();
            log("listening on " + Address + ":" + Port + " units " + string.Join(",", Units.Values.Select(u => u.Number.ToString("00") + "/" + u.Model)));
        }

        public void Stop()
        {
            running = false;
            try { listener?.Stop(); } catch (SocketException) { }
            lock (links)
            {
                foreach (var c in links) c.Close();
                links.Clear();
            }
        }

        void AcceptLoop()
        {
            while (running)
            {
                TcpClient client;
                try { client = listener.AcceptTcpClient(); }
                catch (Exception) { return; }
                lock (links) links.Add(client);
                log(Address + ": link from " + client.Client.RemoteEndPoint);
                new Thread(() => LinkLoop(client)) { IsBackground = true }.Start();
            }
        }

        void LinkLoop(TcpClient client)
        {
            var stream = client.GetStream();
            var frame = new StringBuilder();
            var buf = new byte[512];
            try
            {
                int n;
                while ((n = stream.Read(buf, 0, buf.Length)) > 0)
                {
                    for (int i = 0; i < n; i++)
                    {
                        char c = (char)buf[i];
                        if (c == '$') frame.Clear();
                        if (c == '\r')
                        {
                            string reply = Handle(frame.ToString());
                            frame.Clear();
                            if (reply != null)
                            {
                                byte[] data = Encoding.GetEncoding(28591).GetBytes(reply);
                                stream.Write(data, 0, data.Length);
                            }
                        }
                        else frame.Append(c);
                    }
                }
            }
            catch (Exception) { }
            finally
            {
                lock (links) links.Remove(client);
                client.Close();
            }
        }

        /// <summary>Answers one frame (without its CR); null when nothing is sent back.</summary>
        public string Handle(string frame)
        {
            log(Address + " < " + frame);
            if (frame.Length < 6 || frame[0] != '$' || frame[3] != '1') return null;
            if (!int.TryParse(frame.Substring(1, 2), NumberStyles.None, CultureInfo.InvariantCulture, out int unitNo)) return null;
            string code = frame.Substring(3, 3);
            string body = frame.Substring(6);
            string data = "";
            if (body.Length > 0)
            {
                if (body.Length < 2) return null;
                data = body.Substring(0, body.Length - 2);
                if (Checksum(data) != body.Substring(body.Length - 2)) { log(Address + " bad checksum, ignored"); return null; }
            }

            lock (gate)
            {
                if (unitNo == 0)
                {
                    // A broadcast (group APB) is not answered.
                    return null;
                }
                if (!Units.TryGetValue(unitNo, out Unit unit)) return null;
                string reply = "$" + frame.Substring(1, 2) + Answer(unit, code, data) + "\r";
                log(Address + " > " + reply.TrimEnd('\r'));
                return reply;
            }
        }

        static string Answer(Unit unit, string code, string data)
        {
            switch (code.Substring(1))
            {
                case "XS":
                    unit.Cards.Clear();
                    return code;
                case "DT":
                    // Weekday, then yyMMddHHmmss.
                    if (data.Length >= 13 && DateTime.TryParseExact(data.Substring(1, 12), "yyMMddHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, out DateTime set))
                        unit.ClockOffset = set - DateTime.Now;
                    return code;
                case "AC": case "AE": case "AF": case "AX":
                    {
                        string card = Left(data, 6).ToUpperInvariant();
                        string status = unit.Cards.ContainsKey(card) ? "U" : "A";
                        unit.Cards[card] = data;
                        return code + status;
                    }
                case "DC":
                    return code + (unit.Cards.Remove(Left(data, 6).ToUpperInvariant()) ? "D" : "N");
                case "XC":
                    unit.Cards.Clear();
                    return code;
                case "PT":
                    {
                        string status = unit.Status.ToString("X2");
                        if (unit.Events.Count == 0) return "2PT" + status;
                        UnitEvent e = unit.Events[0];
                        // The I/O board gets no move-pointer command, so it drops what it reports.
                        if (unit.ModelName == "IOB500") unit.Events.RemoveAt(0);
                        string tran = status + e.Time.ToString("ss") + e.Time.ToString("yyMMdd") + e.Time.ToString("HHmm") + e.Card + e.Code;
                        return "2PT" + tran + Checksum(tran);
                    }
                case "MP":
                    if (unit.Events.Count > 0) unit.Events.RemoveAt(0);
                    return code;
                case "DP":
                    return code + WithChecksum(unit.Events.Count.ToString("0000"));
                case "XT":
                    unit.Events.Clear();
                    return code;
                case "IF":
                    return code + WithChecksum(unit.Information);
                case "TC":
                    return code + WithChecksum(unit.Cards.Count.ToString("0000"));
                case "AL":
                    unit.Status &= ~Unit.StatusAlarm;
                    return code;
                case "SC":
                    if (data.EndsWith("1")) unit.Status |= Unit.StatusSecurity; else unit.Status &= ~Unit.StatusSecurity;
                    unit.AddEvent(data.EndsWith("1") ? "22" : "21", "000000");
                    return code;
                default:
                    return code;
            }
        }

        static string Left(string s, int n) => s.Length <= n ? s : s.Substring(0, n);

        static string WithChecksum(string data) => data + Checksum(data);

        /// <summary>Sum of the character codes mod 256 as two uppercase hex digits.</summary>
        public static string Checksum(string data)
        {
            int sum = 0;
            foreach (char c in data) sum += c;
            return (sum % 256).ToString("X2");
        }
    }

    /// <summary>All terminal servers of one run and the events given to them.</summary>
    public class Simulator
    {
        readonly object gate = new object();
        public readonly Dictionary<string, TerminalServer> Servers = new Dictionary<string, TerminalServer>();
        readonly Action<string> log;

        public Simulator(Action<string> log = null)
        {
            this.log = log ?? (s => { });
        }

        /// <summary>Adds a terminal server from "address=unit:model,unit:model", e.g. "127.0.0.2=1:01,2:05".</summary>
        public TerminalServer Add(string spec)
        {
            string[] parts = spec.Split('=');
            if (parts.Length != 2) throw new ArgumentException("expected address=unit:model,... but got " + spec);
            var ts = new TerminalServer(parts[0].Trim(), gate, log);
            foreach (string u in parts[1].Split(','))
            {
                string[] um = u.Split(':');
                int no = int.Parse(um[0], CultureInfo.InvariantCulture);
                if (no < 1 || no > 16) throw new ArgumentException("unit must be 1..16: " + u);
                ts.Units[no] = new Unit(no, um.Length > 1 ? um[1] : "01");
            }
            Servers[ts.Address] = ts;
            return ts;
        }

        public void Start()
        {
            foreach (var ts in Servers.Values) ts.Start();
        }

        public void Stop()
        {
            foreach (var ts in Servers.Values) ts.Stop();
        }

        /// <summary>
        /// Takes one input line and returns what was done:
        ///   swipe ADDRESS UNIT CARD [in|out]   a card at the reader (valid if the unit holds the card)
        ///   event ADDRESS UNIT CODE [CARD]     a transaction code as the unit reports it (07 forced open, ...)
        ///   door ADDRESS UNIT open|close       the door contact
        ///   status ADDRESS UNIT                the unit's state
        /// </summary>
        public string Inject(string line)
        {
            string[] w = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            if (w.Length == 0 || w[0].StartsWith("#")) return "";
            if (w.Length < 3) return "error: " + line;
            lock (gate)
            {
                if (!Servers.TryGetValue(w[1], out TerminalServer ts)) return "error: no terminal server " + w[1];
                if (!int.TryParse(w[2], out int no) || !ts.Units.TryGetValue(no, out Unit unit)) return "error: no unit " + w[2] + " at " + w[1];
                switch (w[0].ToLowerInvariant())
                {
                    case "swipe":
                        if (w.Length < 4) return "error: swipe needs a card";
                        string card = w[3].ToUpperInvariant().PadLeft(6, '0');
                        string code = unit.Swipe(card, w.Length > 4 && w[4].ToLowerInvariant() == "out");
                        return "unit " + no + " card " + card + " code " + code;
                    case "event":
                        if (w.Length < 4 || w[3].Length != 2) return "error: event needs a two-digit code";
                        unit.AddEvent(w[3], w.Length > 4 ? w[4].ToUpperInvariant().PadLeft(6, '0') : "000000");
                        return "unit " + no + " code " + w[3];
                    case "door":
                        if (w.Length > 3 && w[3].ToLowerInvariant() == "open") unit.Status |= Unit.StatusDoorOpen;
                        else unit.Status &= ~Unit.StatusDoorOpen;
                        return "unit " + no + " status " + unit.Status.ToString("X2");
                    case "status":
                        return "unit " + no + " " + unit.ModelName + " status " + unit.Status.ToString("X2") + " cards " + unit.Cards.Count +
                               " events " + unit.Events.Count + " clock " + unit.Clock.ToString("yyyy-MM-dd HH:mm:ss");
                    default:
                        return "error: unknown " + w[0];
                }
            }
        }
    }
}
