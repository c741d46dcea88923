// Stand-in for the cash machine behind LantaFenService: stock per unit and denomination, status codes, cash-in, change, replenish, collect and doors.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security;
using System.Text;
using System.Threading;
using System.Xml;

namespace LantaFenStub
{
    /// <summary>One cash unit (stacker, cassette, bin) of the note (devid 1) or coin (devid 2) unit.</summary>
    class Unit
    {
        public int Dev, No, Max;
        public bool Stacker;
        public SortedDictionary<int, long> P = new SortedDictionary<int, long>();   // fv -> pieces
        public long Total { get { return P.Values.Sum(); } }
    }

    /// <summary>A ChangeOperation that waits for the deposit to cover its amount.</summary>
    class Change
    {
        public long Amount, Manual;
        public int? Result;
        public Dictionary<(int, int), long> In = new Dictionary<(int, int), long>(), Out = new Dictionary<(int, int), long>();
    }

    /// <summary>The SOAP reply element: prefix bound to the request's namespace, result attribute, Id/SeqNo/User.</summary>
    class Reply
    {
        public string Name, Ns, P, Id, Seq, User;
        public int Result;
        public StringBuilder B = new StringBuilder();
        public override string ToString()
        {
            string x = Ns == "" ? "" : " xmlns:n=\"" + Machine.Esc(Ns) + "\"";
            return "<" + P + Name + x + " " + P + "result=\"" + Result + "\"><" + P + "Id>" + Machine.Esc(Id) + "</" + P + "Id><" + P + "SeqNo>"
                + Machine.Esc(Seq) + "</" + P + "SeqNo><" + P + "User>" + Machine.Esc(User) + "</" + P + "User>" + B + "</" + P + Name + ">";
        }
    }

    class Machine
    {
        public readonly object Mx = new object();
        public Events Ev;
        public int Port;
        public const string Cc = "EUR";
        const int NoteBox = 4058, CoinBox = 4084, MixStacker = 4165, HoldUnit = 4056, IfCassette = 4059;
        static readonly int[] NoteStackers = { 4043, 4044, 4045 }, CoinStackers = { 4043, 4044, 4045, 4046, 4047, 4048, 4054, 4055 };
        static readonly int[] NoteUnits = { 4043, 4044, 4045, 4056, 4057, 4058, 4059, 4060, 4069 };
        static readonly int[] CoinUnits = { 4043, 4044, 4045, 4046, 4047, 4048, 4054, 4055, 4084, 4165 };
        static readonly string[] LevelEvent = { "eventEmpty", "eventLow", "eventExist", "eventHigh", "eventFull" };

        readonly List<Unit> units = new List<Unit>();
        readonly Dictionary<Unit, int> lastLevel = new Dictionary<Unit, int>();
        int code = 1, errCode, errDev, evSeq;
        string sess = "";                      // "", "cashin", "entrance", "cassette"
        Dictionary<(int, int), long> counted = new Dictionary<(int, int), long>();
        long manual, sales;
        Change pending;
        readonly bool[] unlocked = new bool[3], verifyBox = new bool[3];
        readonly int[] devState = { 0, 1, 1 };
        bool verifyMix, exitOpen;
        readonly HashSet<(int, int)> verify = new HashSet<(int, int)>();
        string user = "";

        public Machine(string stockFile)
        {
            foreach (string raw in File.ReadAllLines(stockFile))
            {
                string line = raw.Split('#')[0].Trim();
                if (line == "") continue;
                string[] f = line.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
                Unit u = GetUnit(int.Parse(f[0]), int.Parse(f[1]));
                u.P[int.Parse(f[2])] = Get(u, int.Parse(f[2])) + long.Parse(f[3]);
            }
            for (int d = 1; d <= 2; d++)
            {
                List<int> fvs = Fvs(d);
                foreach (int no in d == 1 ? NoteUnits : CoinUnits)
                {
                    Unit u = GetUnit(d, no);
                    if (u.P.Count == 0) foreach (int fv in fvs) u.P[fv] = 0;
                }
            }
            units.Sort((a, b) => a.Dev != b.Dev ? a.Dev - b.Dev : a.No - b.No);
            foreach (Unit u in units) lastLevel[u] = Level(u.Total, u.Max);
            Program.Log("stock " + stockFile + ": notes " + Money(Worth(1)) + ", coins " + Money(Worth(2)));
        }

        // ---------------------------------------------------------------- stock
        Unit GetUnit(int d, int no)
        {
            Unit u = units.Find(x => x.Dev == d && x.No == no);
            if (u == null)
            {
                bool st = (d == 1 ? NoteStackers : CoinStackers).Contains(no);
                units.Add(u = new Unit { Dev = d, No = no, Stacker = st, Max = st ? 100 : no == CoinBox ? 1000 : 500 });
            }
            return u;
        }

        static long Get(Unit u, int fv) { long n; return u.P.TryGetValue(fv, out n) ? n : 0; }
        List<int> Fvs(int d) { return units.Where(u => u.Dev == d).SelectMany(u => u.P.Keys).Distinct().OrderBy(x => x).ToList(); }
        IEnumerable<Unit> Stackers(int d, int fv) { return units.Where(u => u.Dev == d && u.Stacker && u.P.ContainsKey(fv)); }
        long Disp(int d, int fv) { return Stackers(d, fv).Sum(u => u.P[fv]); }
        long Worth(int d) { return units.Where(u => u.Dev == d).Sum(u => u.P.Sum(kv => kv.Key * kv.Value)); }
        int DevOf(int fv) { return Fvs(1).Contains(fv) ? 1 : Fvs(2).Contains(fv) ? 2 : 0; }

        static int Level(long n, int max)
        {
            return n <= 0 ? 0 : n <= max / 10 ? 1 : n >= max ? 4 : n >= max * 9 / 10 ? 3 : 2;
        }

        int DenomLevel(int d, int fv)
        {
            int max = Stackers(d, fv).Sum(u => u.Max);
            return Level(Disp(d, fv), max == 0 ? 100 : max);
        }

        /// <summary>Counted cash goes to the stackers of its denomination, what does not fit to the collection box.</summary>
        void Store(int d, int fv, long n)
        {
            foreach (Unit u in Stackers(d, fv))
            {
                long k = Math.Min(Math.Max(0, u.Max - u.Total), n);
                u.P[fv] += k;
                n -= k;
            }
            if (n > 0)
            {
                Unit box = GetUnit(d, d == 1 ? NoteBox : CoinBox);
                box.P[fv] = Get(box, fv) + n;
            }
        }

        long Take(int d, int fv, long n)
        {
            long taken = 0;
            foreach (Unit u in Stackers(d, fv))
            {
                long k = Math.Min(u.P[fv], n - taken);
                u.P[fv] -= k;
                taken += k;
            }
            return taken;
        }

        static void Add(Dictionary<(int, int), long> to, int d, int fv, long n)
        {
            if (n <= 0) return;
            long v;
            to.TryGetValue((d, fv), out v);
            to[(d, fv)] = v + n;
        }

        static long Sum(Dictionary<(int, int), long> c) { return c.Sum(kv => kv.Key.Item2 * kv.Value); }
        long Deposit() { return Sum(counted) + manual; }

        /// <summary>Greedy payout from the stackers, largest face value first.</summary>
        Dictionary<(int, int), long> Pay(long due, out long rest)
        {
            var paid = new Dictionary<(int, int), long>();
            foreach (var k in units.Where(u => u.Stacker).SelectMany(u => u.P.Keys.Select(fv => (u.Dev, fv))).Distinct().OrderByDescending(k => k.Item2))
            {
                long n = Math.Min(Disp(k.Item1, k.Item2), due / k.Item2);
                if (n <= 0) continue;
                Take(k.Item1, k.Item2, n);
                Add(paid, k.Item1, k.Item2, n);
                due -= n * k.Item2;
            }
            rest = due;
            return paid;
        }

        // ---------------------------------------------------------------- xml pieces (p = "n:" on SOAP, "" in events)
        public static string Esc(string s) { return SecurityElement.Escape(s ?? ""); }
        static string Money(long minor) { return (minor / 100.0).ToString("0.00", CultureInfo.InvariantCulture); }

        static string Den(string p, int d, int fv, long n, int st)
        {
            return "<Denomination " + p + "cc=\"" + Cc + "\" " + p + "fv=\"" + fv + "\" " + p + "rev=\"0\" " + p + "devid=\"" + d + "\"><"
                + p + "Piece>" + n + "</" + p + "Piece><" + p + "Status>" + st + "</" + p + "Status></Denomination>";
        }

        static string CashX(string p, int type, Dictionary<(int, int), long> items)
        {
            var sb = new StringBuilder("<Cash " + p + "type=\"" + type + "\">");
            foreach (var kv in items.OrderBy(kv => kv.Key.Item1).ThenBy(kv => kv.Key.Item2))
                sb.Append(Den(p, kv.Key.Item1, kv.Key.Item2, kv.Value, 0));
            return sb.Append("</Cash>").ToString();
        }

        /// <summary>Option type 0 all, 1 in machine (Cash 3), 2 dispensable (Cash 4), 3 units only; CashUnits always.</summary>
        string Inventory(string p, int opt)
        {
            var sb = new StringBuilder();
            var keys = units.SelectMany(u => u.P.Keys.Select(fv => (u.Dev, fv))).Distinct().OrderBy(k => k.Item1).ThenBy(k => k.Item2).ToList();
            if (opt == 0 || opt == 1)
            {
                sb.Append("<Cash " + p + "type=\"3\">");
                foreach (var k in keys) sb.Append(Den(p, k.Item1, k.Item2, units.Where(u => u.Dev == k.Item1).Sum(u => Get(u, k.Item2)), DenomLevel(k.Item1, k.Item2)));
                sb.Append("</Cash>");
            }
            if (opt == 0 || opt == 2)
            {
                sb.Append("<Cash " + p + "type=\"4\">");
                foreach (var k in keys.Where(k => Stackers(k.Item1, k.Item2).Any())) sb.Append(Den(p, k.Item1, k.Item2, Disp(k.Item1, k.Item2), DenomLevel(k.Item1, k.Item2)));
                sb.Append("</Cash>");
            }
            for (int d = 1; d <= 2; d++)
            {
                sb.Append("<CashUnits " + p + "devid=\"" + d + "\">");
                foreach (Unit u in units.Where(x => x.Dev == d))
                {
                    sb.Append("<CashUnit " + p + "unitno=\"" + u.No + "\" " + p + "st=\"" + Level(u.Total, u.Max) + "\" " + p + "nf=\"" + u.Max * 9 / 10
                        + "\" " + p + "ne=\"" + u.Max / 10 + "\" " + p + "max=\"" + u.Max + "\">");
                    foreach (var kv in u.P) sb.Append(Den(p, d, kv.Key, kv.Value, Level(kv.Value, u.Max)));
                    sb.Append("</CashUnit>");
                }
                sb.Append("</CashUnits>");
            }
            return sb.ToString();
        }

        string VerifyX(string p)
        {
            var sb = new StringBuilder("<RequireVerifyInfos>");
            for (int d = 1; d <= 2; d++)
            {
                var ks = verify.Where(k => k.Item1 == d).ToDictionary(k => k, k => units.Where(u => u.Dev == d).Sum(u => Get(u, k.Item2)));
                sb.Append("<RequireVerifyDenominationInfos " + p + "devid=\"" + d + "\" " + p + "val=\"" + (ks.Count > 0 ? 1 : 0) + "\">");
                if (ks.Count > 0) sb.Append(CashX(p, 3, ks));
                sb.Append("</RequireVerifyDenominationInfos>");
            }
            for (int d = 1; d <= 2; d++)
                sb.Append("<RequireVerifyCollectionContainerInfos " + p + "devid=\"" + d + "\" " + p + "val=\"" + (verifyBox[d] ? 1 : 0) + "\"/>");
            sb.Append("<RequireVerifyMixStackerInfos " + p + "devid=\"2\" " + p + "val=\"" + (verifyMix ? 1 : 0) + "\"/>");
            return sb.Append("</RequireVerifyInfos>").ToString();
        }

        // ---------------------------------------------------------------- status and events
        int St(int d)
        {
            if (code == 13) return errDev == 0 || errDev == d ? 9200 : 1000;
            switch (code)
            {
                case 0: return 0;
                case 1: case 20: return 1000;
                case 2: case 3: return 2000;
                case 4: return 2050;
                case 10: return 2055;
                case 6: case 9: case 11: return 2500;
                case 16: case 17: return 2700;
                case 5: case 7: return 3000;
                case 8: return 5000;
                case 12: return 6000;
                default: return 9100;
            }
        }

        static int DeviceStatusId(int st) { return st == 1000 ? 1 : st == 2050 ? 2 : st == 9200 ? 5 : st == 0 ? 7 : 4; }
        static string DevEvent(int d, string inner) { return "<GlyCashierEvent devid=\"" + d + "\">" + inner + "</GlyCashierEvent>"; }
        void Push(string ev) { if (Ev != null) Ev.Push(ev); }

        long Amount() { return sess == "cashin" ? Deposit() : sess == "" ? 0 : Sum(counted); }

        /// <summary>Sets Status.Code and pushes StatusChangeEvent (and eventStatusChange where a unit's state changes).</summary>
        void Code(int c)
        {
            code = c;
            Push("<StatusChangeEvent><Status>" + code + "</Status><Amount>" + Amount() + "</Amount><Error>" + errCode + "</Error><User>" + Esc(user)
                + "</User><SeqNo>" + (++evSeq) + "</SeqNo></StatusChangeEvent>");
            for (int d = 1; d <= 2; d++)
            {
                int id = DeviceStatusId(St(d));
                if (id == devState[d]) continue;
                devState[d] = id;
                Push(DevEvent(d, "<eventStatusChange><DeviceStatusID>" + id + "</DeviceStatusID></eventStatusChange>"));
            }
        }

        /// <summary>After cash moved: level events for units whose fill level changed, then the inventory.</summary>
        void Moved()
        {
            foreach (Unit u in units)
            {
                int lv = Level(u.Total, u.Max);
                if (lastLevel[u] != lv) Push(DevEvent(u.Dev, "<" + LevelEvent[lv] + "><DevicePositionId>" + u.No + "</DevicePositionId></" + LevelEvent[lv] + ">"));
                lastLevel[u] = lv;
            }
            Push("<InventoryResponse><Id>0</Id><SeqNo>" + (++evSeq) + "</SeqNo><User>" + Esc(user) + "</User>" + Inventory("", 0) + "</InventoryResponse>");
        }

        void EndSession() { sess = ""; counted = new Dictionary<(int, int), long>(); manual = 0; }

        /// <summary>Ends the open session with the cash given back; a waiting Change answers with this result.</summary>
        Dictionary<(int, int), long> Abort(int result)
        {
            var back = counted;
            if (pending != null && pending.Result == null)
            {
                pending.In = back;
                pending.Out = back;
                pending.Manual = manual;
                pending.Result = result;
                pending = null;
            }
            if (sess != "") Program.Log("session " + sess + " ended: returned " + Money(Sum(back)));
            EndSession();
            return back;
        }

        int Busy() { return code == 13 ? 100 : sess != "" || code != 1 ? 11 : 0; }

        void Settle(Change ch)
        {
            Code(10);
            ch.In = counted;
            ch.Manual = manual;
            long due = Deposit() - ch.Amount;
            foreach (var kv in counted) Store(kv.Key.Item1, kv.Key.Item2, kv.Value);
            EndSession();
            long rest;
            ch.Out = Pay(due, out rest);
            ch.Result = rest > 0 ? 10 : 0;
            Program.Log("change: sale " + Money(ch.Amount) + ", deposit " + Money(Sum(ch.In) + ch.Manual) + ", paid out " + Money(Sum(ch.Out))
                + (rest > 0 ? ", short by " + Money(rest) + " (result 10)" : ""));
            if (ch.Out.Count > 0) Code(5);
            Code(1);
            Moved();
        }

        // ---------------------------------------------------------------- SOAP operations
        static XmlElement C(XmlElement e, string name)
        {
            if (e != null) foreach (XmlNode n in e.ChildNodes) if (n is XmlElement && n.LocalName == name) return (XmlElement)n;
            return null;
        }

        static string V(XmlElement e, string name) { XmlElement c = C(e, name); return c == null ? null : c.InnerText; }

        static string A(XmlElement e, string name)
        {
            if (e != null) foreach (XmlAttribute a in e.Attributes) if (a.LocalName == name) return a.Value;
            return null;
        }

        static int TypeOf(XmlElement q, string child) { return (int)Num(A(C(q, child), "type"), -1); }

        public static long Num(string s, long def = 0)
        {
            double v;
            if (s != null && !s.Contains(".")) s = s.Replace(',', '.');
            return s != null && double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out v) ? (long)Math.Round(v) : def;
        }

        Dictionary<(int, int), long> Denoms(XmlElement cash)
        {
            var r = new Dictionary<(int, int), long>();
            if (cash == null) return r;
            foreach (XmlNode n in cash.ChildNodes)
            {
                var x = n as XmlElement;
                if (x == null || x.LocalName != "Denomination") continue;
                int fv = (int)Num(A(x, "fv")), d = (int)Num(A(x, "devid"));
                if (d != 1 && d != 2) d = DevOf(fv);
                Add(r, d, fv, Num(V(x, "Piece")));
            }
            return r;
        }

        /// <summary>Answers one request element (the first child of the SOAP Body) from the machine's state.</summary>
        public string Call(XmlElement q)
        {
            string op = q.LocalName;
            if (op.EndsWith("Request")) op = op.Substring(0, op.Length - 7);
            else if (op == "GetStatus") op = "Status";
            else if (op.EndsWith("Operation")) op = op.Substring(0, op.Length - 9);
            var r = new Reply { Name = op + "Response", Ns = q.NamespaceURI, Id = V(q, "Id"), Seq = V(q, "SeqNo") };
            string p = r.P = r.Ns == "" ? "" : "n:";
            lock (Mx)
            {
                switch (op)
                {
                    case "Open":
                        user = V(q, "User") ?? "";
                        r.B.Append("<" + p + "SessionID>" + Guid.NewGuid().ToString("N") + "</" + p + "SessionID>");
                        break;
                    case "Close":
                        break;
                    case "RegisterEvent":
                        r.Result = Ev.Register(V(q, "Url"), (int)Num(V(q, "Port"), -1)) ? 0 : 99;
                        break;
                    case "UnRegisterEvent":
                        Ev.Unregister(V(q, "Url"), (int)Num(V(q, "Port"), -1));
                        break;
                    case "Status":
                        r.B.Append("<Status><" + p + "Code>" + code + "</" + p + "Code><DevStatus " + p + "devid=\"1\" " + p + "st=\"" + St(1)
                            + "\"/><DevStatus " + p + "devid=\"2\" " + p + "st=\"" + St(2) + "\"/></Status>");
                        if (TypeOf(q, "RequireVerification") == 1) r.B.Append(VerifyX(p));
                        if (TypeOf(q, "Option") == 1 && sess != "") r.B.Append(CashX(p, 1, counted));
                        break;
                    case "Inventory":
                        r.B.Append(Inventory(p, Math.Max(0, TypeOf(q, "Option"))));
                        break;
                    case "Reset":
                    case "PowerControl":
                        Abort(1);
                        errCode = errDev = 0;
                        if (op == "PowerControl") Program.Log("power control type " + TypeOf(q, "Option") + " (0 off, 1 reboot): the machine starts again");
                        Code(op == "Reset" ? 8 : 0);
                        Code(1);
                        break;
                    case "RefreshSalesTotal":
                        sales = Num(V(q, "Amount"));
                        Program.Log("sales total " + Money(sales));
                        break;
                    case "StartCashin":
                    case "StartReplenishmentFromEntrance":
                    case "StartReplenishmentFromCassette":
                        if ((r.Result = Busy()) != 0) break;
                        sess = op == "StartCashin" ? "cashin" : op.EndsWith("Entrance") ? "entrance" : "cassette";
                        Code(sess == "cassette" ? 16 : 3);   // cash put in the entrance is counted like a deposit: Status 3/4 carry its Amount
                        break;
                    case "UpdateManualDepositTotal":
                        if (sess != "cashin") { r.Result = code == 13 ? 100 : 11; break; }
                        manual = Num(V(q, "Amount"));
                        Code(3);
                        break;
                    case "Change":
                        DoChange(q, r);
                        break;
                    case "ChangeCancel":
                    case "CashinCancel":
                    case "ReplenishmentFromEntranceCancel":
                    {
                        bool ok = op == "ReplenishmentFromEntranceCancel" ? sess == "entrance" || sess == "" : sess == "cashin" || sess == "";
                        if (!ok) { r.Result = 11; break; }
                        if (sess != "") Code(op == "ChangeCancel" ? 9 : 11);
                        var back = Abort(1);
                        if (code != 1 && code != 13) Code(1);
                        if (op != "ChangeCancel") r.B.Append(CashX(p, 1, back) + CashX(p, 2, back));
                        break;
                    }
                    case "EndCashin":
                    case "EndReplenishmentFromEntrance":
                    case "EndReplenishmentFromCassette":
                    {
                        string want = op == "EndCashin" ? "cashin" : op.EndsWith("Entrance") ? "entrance" : "cassette";
                        if (sess != want || pending != null) { r.Result = code == 13 ? 100 : sess == "" ? 0 : 11; r.B.Append(CashX(p, 1, new Dictionary<(int, int), long>())); break; }
                        var got = counted;
                        foreach (var kv in got) Store(kv.Key.Item1, kv.Key.Item2, kv.Value);
                        Program.Log(want + " ended: stored " + Money(Sum(got)) + (manual > 0 ? " (manual " + Money(manual) + " not stored)" : ""));
                        EndSession();
                        Code(1);
                        Moved();
                        r.B.Append(CashX(p, 1, got));
                        break;
                    }
                    case "Cashout":
                        DoCashout(q, r);
                        break;
                    case "Collect":
                        DoCollect(q, r);
                        break;
                    case "UnLockUnit":
                    case "LockUnit":
                    {
                        int d = TypeOf(q, "Option");
                        if (d != 1 && d != 2) { r.Result = 99; break; }
                        if (op == "UnLockUnit")
                        {
                            if (sess != "") { r.Result = 11; break; }
                            unlocked[d] = true;
                            int before = code;
                            Code(18);
                            Push(DevEvent(d, "<eventOpened><DevicePositionId>1</DevicePositionId></eventOpened>"));
                            Code(before);
                        }
                        else Door(d, "lock");
                        break;
                    }
                    case "OpenExitCover":
                    case "CloseExitCover":
                        if (op == "OpenExitCover" && (r.Result = Busy()) != 0) break;
                        exitOpen = op == "OpenExitCover";
                        string ev = exitOpen ? "eventOpen" : "eventClose";
                        Push(DevEvent(2, "<" + ev + "><DevicePositionId>2</DevicePositionId></" + ev + ">"));
                        break;
                    default:
                        throw new NotSupportedException("operation " + q.LocalName + " is not served by this stand-in");
                }
                r.User = user;
                Monitor.PulseAll(Mx);
            }
            return r.ToString();
        }

        void ChangeBody(Reply r, long amount, Change ch, XmlElement fc)
        {
            string p = r.P;
            r.B.Append("<" + p + "Amount>" + amount + "</" + p + "Amount>" + CashX(p, 1, ch.In) + CashX(p, 2, ch.Out)
                + "<" + p + "ManualDeposit>" + ch.Manual + "</" + p + "ManualDeposit>"
                + "<CashInAmountDetails><MainAmount " + p + "cc=\"" + Cc + "\"><" + p + "Amount>" + (Sum(ch.In) + ch.Manual) + "</" + p + "Amount></MainAmount>"
                + "<ForeignCurrency " + p + "cc=\"" + Esc(A(fc, "cc") ?? "") + "\"><" + p + "Rate>" + Esc(V(fc, "Rate") ?? "0") + "</" + p + "Rate><"
                + p + "Amount>0</" + p + "Amount><" + p + "ExchangedAmount>0</" + p + "ExchangedAmount></ForeignCurrency></CashInAmountDetails>");
        }

        /// <summary>Waits (lock released) until the deposit covers the amount, or a cancel, reset, error or a newer Change ends it.</summary>
        void DoChange(XmlElement q, Reply r)
        {
            long amount = Num(V(q, "Amount"));
            var ch = new Change { Amount = amount };
            r.Result = code == 13 ? 100 : sess == "cashin" || (sess == "" && code == 1) ? 0 : 11;
            if (r.Result != 0) { ChangeBody(r, amount, new Change(), C(q, "ForeignCurrency")); return; }
            if (sess == "") { sess = "cashin"; Code(3); }
            if (pending != null)
            {
                Program.Log("change: a new ChangeOperation supersedes the waiting one (its caller gave up); that one answers 1");
                pending.In = new Dictionary<(int, int), long>(counted);
                pending.Result = 1;
            }
            pending = ch;
            Program.Log("change: waiting until the deposit (" + Money(Deposit()) + ") covers " + Money(amount));
            while (ch.Result == null)
            {
                if (sess == "cashin" && Deposit() >= amount) Settle(ch);
                else Monitor.Wait(Mx);
            }
            if (pending == ch) pending = null;
            r.Result = ch.Result.Value;
            ChangeBody(r, amount, ch, C(q, "ForeignCurrency"));
        }

        void DoCashout(XmlElement q, Reply r)
        {
            var want = Denoms(C(q, "Cash"));
            var paid = new Dictionary<(int, int), long>();
            if ((r.Result = Busy()) == 0 && want.Any(kv => Disp(kv.Key.Item1, kv.Key.Item2) < kv.Value)) r.Result = 10;
            if (r.Result == 0 && want.Count > 0)
            {
                foreach (var kv in want) Add(paid, kv.Key.Item1, kv.Key.Item2, Take(kv.Key.Item1, kv.Key.Item2, kv.Value));
                Code(5);
                Code(1);
                Moved();
            }
            Program.Log("cashout " + Money(Sum(want)) + ": " + (r.Result == 0 ? "paid" : "result " + r.Result));
            r.B.Append(CashX(r.P, 2, paid));
        }

        /// <summary>
        /// Option 0 moves the cash to the collection box (notes 4058, coins 4084), 1 out through the exit. The listed denominations
        /// (Piece 65535 or more = all) come from the stackers; RequireVerification adds the denominations flagged for verification,
        /// Partial 2 the hold unit 4056, Mix the mix stacker 4165, IFCassette the I/F cassette 4059 (taken out).
        /// Returned Cash types: 2 out through the exit, 8 to the collection box, 9 from the mix stacker, 10 from the I/F cassette.
        /// </summary>
        void DoCollect(XmlElement q, Reply r)
        {
            string p = r.P;
            if ((r.Result = Busy()) != 0) { r.B.Append(CashX(p, 2, new Dictionary<(int, int), long>())); return; }
            int dest = TypeOf(q, "Option") == 1 ? 1 : 0;
            var main = new Dictionary<(int, int), long>();
            var list = Denoms(C(q, "Cash"));
            if (TypeOf(q, "RequireVerification") == 1)
            {
                foreach (var k in verify) list[k] = long.MaxValue;
                verify.Clear();
                verifyBox[1] = verifyBox[2] = verifyMix = false;
            }
            Code(12);
            foreach (var kv in list) Add(main, kv.Key.Item1, kv.Key.Item2, Take(kv.Key.Item1, kv.Key.Item2, kv.Value >= 65535 ? long.MaxValue : kv.Value));
            if (TypeOf(q, "Partial") == 2) Empty(GetUnit(1, HoldUnit), main);
            var mix = new Dictionary<(int, int), long>();
            var ifc = new Dictionary<(int, int), long>();
            if (TypeOf(q, "Mix") == 1) Empty(GetUnit(2, MixStacker), mix);
            if (TypeOf(q, "IFCassette") == 1) Empty(GetUnit(1, IfCassette), ifc);
            if (dest == 0)
                foreach (var kv in main.Concat(mix))
                {
                    Unit box = GetUnit(kv.Key.Item1, kv.Key.Item1 == 1 ? NoteBox : CoinBox);
                    box.P[kv.Key.Item2] = Get(box, kv.Key.Item2) + kv.Value;
                }
            r.B.Append(CashX(p, dest == 1 ? 2 : 8, main));
            if (mix.Count > 0) r.B.Append(CashX(p, 9, mix));
            if (ifc.Count > 0) r.B.Append(CashX(p, 10, ifc));
            Program.Log("collect " + (dest == 1 ? "to exit " : "to collection box ") + Money(Sum(main)) + ", mix " + Money(Sum(mix)) + ", I/F cassette " + Money(Sum(ifc)));
            Code(1);
            Moved();
        }

        static void Empty(Unit u, Dictionary<(int, int), long> into)
        {
            foreach (int fv in u.P.Keys.ToList()) { Add(into, u.Dev, fv, u.P[fv]); u.P[fv] = 0; }
        }

        void Door(int d, string what)
        {
            if (what == "lock") unlocked[d] = false;
            string ev = what == "lock" ? "eventLocked" : "eventClosed";
            Push(DevEvent(d, "<" + ev + "><DevicePositionId>1</DevicePositionId></" + ev + ">"));
        }

        // ---------------------------------------------------------------- typed commands
        /// <summary>insert 1000x2 200x1: cash a person puts in, counted into the open session.</summary>
        public void Insert(IEnumerable<string> items)
        {
            lock (Mx)
            {
                var add = new Dictionary<(int, int), long>();
                foreach (string it in items)
                {
                    string[] f = it.Split('x', 'X', '*');
                    int fv = (int)Num(f[0], -1), d = DevOf(fv);
                    long n = f.Length > 1 ? Num(f[1], -1) : 1;
                    if (d == 0 || n < 0) { Program.Log("insert: no such denomination or count: " + it); return; }
                    Add(add, d, fv, n);
                }
                if (code == 13 || sess == "")
                {
                    Program.Log("insert: " + (code == 13 ? "machine in error" : "no cash-in or replenishment open") + ", " + Money(Sum(add)) + " returned");
                    return;
                }
                foreach (var kv in add) Add(counted, kv.Key.Item1, kv.Key.Item2, kv.Value);
                bool repl = sess == "cassette";
                Code(repl ? 17 : 4);
                foreach (int d in add.Keys.Select(k => k.Item1).Distinct())
                    Push(DevEvent(d, "<eventDepositCountChange>" + string.Concat(counted.Where(kv => kv.Key.Item1 == d).OrderBy(kv => kv.Key.Item2)
                        .Select(kv => Den("", d, kv.Key.Item2, kv.Value, 0))) + "</eventDepositCountChange>"));
                Code(repl ? 16 : 3);
                Program.Log("insert: " + sess + " now holds " + Money(Amount()));
                Monitor.PulseAll(Mx);
            }
        }

        /// <summary>lock N / close N: a person shuts (and locks) the door of unit N.</summary>
        public void DoorCommand(string what, int d)
        {
            if (d != 1 && d != 2) { Program.Log(what + ": unit must be 1 (notes) or 2 (coins)"); return; }
            lock (Mx) Door(d, what);
        }

        /// <summary>error CODE [devid]: the machine fails; an open session's cash stays in and is flagged for verification.</summary>
        public void Error(int err, int d)
        {
            lock (Mx)
            {
                errCode = err;
                errDev = d;
                bool moved = counted.Count > 0;
                if (moved)
                {
                    foreach (var k in counted.Keys) { verify.Add(k); verifyBox[k.Item1] = true; }
                    verifyMix |= counted.Keys.Any(k => k.Item1 == 2);
                    foreach (var kv in counted) Store(kv.Key.Item1, kv.Key.Item2, kv.Value);
                }
                if (pending != null && pending.Result == null)
                {
                    pending.In = counted;
                    pending.Manual = manual;
                    pending.Result = 100;
                    pending = null;
                }
                EndSession();
                Code(13);
                Push(DevEvent(d, "<eventError><ErrorCode>" + err + "</ErrorCode><RecoveryURL>http://127.0.0.1:" + Port + "/recovery/" + err
                    + ".png</RecoveryURL></eventError>"));
                if (moved) Moved();
                Monitor.PulseAll(Mx);
            }
        }

        public string Describe()
        {
            lock (Mx)
                return "code " + code + (sess != "" ? ", " + sess + " holds " + Money(Amount()) : "") + (pending != null ? ", change of " + Money(pending.Amount) + " waiting" : "")
                    + ", notes " + Money(Worth(1)) + ", coins " + Money(Worth(2)) + ", doors " + (unlocked[1] ? "1 unlocked " : "") + (unlocked[2] ? "2 unlocked " : "")
                    + (exitOpen ? "exit cover open " : "") + "sales total " + Money(sales);
        }
    }
}
