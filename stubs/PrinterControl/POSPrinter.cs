// Stand-in for the receipt printer's control object: keeps its states and result codes and writes what it prints to a file or standard output.
namespace SMJOPOSPOSPrinterControlObjectLib
{
  using System;
  using System.Collections.Generic;
  using System.IO;
  using System.Runtime.InteropServices;
  using System.Text;
  using System.Threading;

  /// <summary>
  /// A receipt printer with cover and paper sensors. Where the output goes and the device's condition
  /// come from environment variables:
  /// PRINTER_OUTPUT: file each printed transaction is appended to (UTF-8); none: standard output.
  /// CharacterSet takes 932 (Shift_JIS), 997 (Unicode), 998 (ASCII) or 999 (ANSI).
  /// PRINTER_FAULT: off (powered off: enabling fails), cover-open or paper-empty (printing fails).
  /// PRINTER_NO_IDLE: any value but 0: the device never reports that it is idle.
  /// Events reach the sinks on the thread that created the object, as a COM control's do.
  /// </summary>
  [Guid("8F697AEF-6FF2-47A5-B80B-5355E151414E")]
  [ClassInterface(ClassInterfaceType.None)]
  public class POSPrinter : _DPOSPrinter
  {
    const int OPOS_SUCCESS = 0;
    const int OPOS_E_CLOSED = 101;
    const int OPOS_E_NOTCLAIMED = 103;
    const int OPOS_E_NOEXIST = 109;
    const int OPOS_E_DISABLED = 105;
    const int OPOS_E_ILLEGAL = 106;
    const int OPOS_E_NOHARDWARE = 107;
    const int OPOS_E_EXTENDED = 114;
    const int OPOS_S_CLOSED = 1;
    const int OPOS_S_IDLE = 2;
    const int OPOS_EPTR_COVER_OPEN = 201;
    const int OPOS_EPTR_REC_EMPTY = 203;
    const int PTR_S_RECEIPT = 2;
    const int PTR_TP_TRANSACTION = 11;
    const int PTR_TP_NORMAL = 12;
    const int PTR_RP_NORMAL = 1;
    const int PTR_SUE_IDLE = 1001;
    const int PTR_CS_UNICODE = 997;
    const int PTR_CS_ASCII = 998;
    const int PTR_CS_ANSI = 999;
    const string CUT_LINE = "[paper cut]";

    readonly SynchronizationContext context = SynchronizationContext.Current;
    readonly Dictionary<int, _DPOSPrinterEvents> sinks = new Dictionary<int, _DPOSPrinterEvents>();
    int nextCookie = 1;

    bool opened, claimed, enabled, asyncMode, flagWhenIdle;
    int resultCode, resultCodeExtended, powerNotify, binaryConversion;
    int characterSet = PTR_CS_ASCII;
    StringBuilder transaction;

    /// <summary>Connects an event sink, as a connection point's Advise does; returns its cookie.</summary>
    public int Advise(_DPOSPrinterEvents sink)
    {
      lock (sinks) { sinks.Add(nextCookie, sink); return nextCookie++; }
    }

    public int Open(string DeviceName)
    {
      if (opened) return Result(OPOS_E_ILLEGAL);
      if (string.IsNullOrEmpty(DeviceName)) return Result(OPOS_E_NOEXIST);
      opened = true;
      return Result(OPOS_SUCCESS);
    }

    public int ClaimDevice(int Timeout)
    {
      if (!opened) return Result(OPOS_E_CLOSED);
      claimed = true;
      return Result(OPOS_SUCCESS);
    }

    public int ReleaseDevice()
    {
      if (!opened) return Result(OPOS_E_CLOSED);
      if (!claimed) return Result(OPOS_E_NOTCLAIMED);
      enabled = false;
      claimed = false;
      transaction = null;
      return Result(OPOS_SUCCESS);
    }

    public int Close()
    {
      if (!opened) return Result(OPOS_E_CLOSED);
      if (claimed) ReleaseDevice();
      opened = false;
      return Result(OPOS_SUCCESS);
    }

    public int TransactionPrint(int Station, int Control)
    {
      int rc = CheckPrintable(Station);
      if (rc != OPOS_SUCCESS) return rc;
      if (Control == PTR_TP_TRANSACTION)
      {
        transaction = new StringBuilder();
      }
      else if (Control == PTR_TP_NORMAL && transaction != null)
      {
        Output(transaction.ToString());
        transaction = null;
      }
      else
      {
        return Result(OPOS_E_ILLEGAL);
      }
      return Result(OPOS_SUCCESS);
    }

    public int RotatePrint(int Station, int Rotation)
    {
      int rc = CheckPrintable(Station);
      if (rc != OPOS_SUCCESS) return rc;
      // This printer prints upright only.
      return Result(Rotation == PTR_RP_NORMAL ? OPOS_SUCCESS : OPOS_E_ILLEGAL);
    }

    public int PrintNormal(int Station, string Data)
    {
      int rc = CheckPrintable(Station);
      if (rc != OPOS_SUCCESS) return rc;
      string text = Render(Data ?? "");
      if (transaction != null) transaction.Append(text);
      else Output(text);
      return Result(OPOS_SUCCESS);
    }

    public int ResultCode { get { return resultCode; } }
    public int ResultCodeExtended { get { return resultCodeExtended; } }
    public int State { get { return opened ? OPOS_S_IDLE : OPOS_S_CLOSED; } }
    public int RecLinesToPaperCut { get { return 3; } }
    public bool CapCoverSensor { get { return true; } }
    public bool CapRecEmptySensor { get { return true; } }

    public int PowerNotify
    {
      get { return powerNotify; }
      set { if (Settable()) powerNotify = value; }
    }

    public int CharacterSet
    {
      get { return characterSet; }
      set
      {
        if (!Settable()) return;
        if (value != 932 && value != PTR_CS_UNICODE && value != PTR_CS_ASCII && value != PTR_CS_ANSI)
          Result(OPOS_E_ILLEGAL);
        else
          characterSet = value;
      }
    }

    public int BinaryConversion
    {
      get { return binaryConversion; }
      set { if (Settable()) binaryConversion = value; }
    }

    public bool DeviceEnabled
    {
      get { return enabled; }
      set
      {
        if (!opened) { Result(OPOS_E_CLOSED); return; }
        if (!claimed) { Result(OPOS_E_NOTCLAIMED); return; }
        if (value && Setting("PRINTER_FAULT") == "off") { Result(OPOS_E_NOHARDWARE); return; }
        enabled = value;
        Result(OPOS_SUCCESS);
      }
    }

    public bool AsyncMode
    {
      get { return asyncMode; }
      set { if (Settable()) asyncMode = value; }
    }

    /// <summary>
    /// Set while the device is enabled and idle (nothing is queued, as all output is printed at once),
    /// it raises StatusUpdateEvent 1001 and clears itself.
    /// </summary>
    public bool FlagWhenIdle
    {
      get { return flagWhenIdle; }
      set
      {
        if (!Settable()) return;
        flagWhenIdle = value;
        string noIdle = Setting("PRINTER_NO_IDLE");
        if (value && enabled && (noIdle == "" || noIdle == "0"))
        {
          flagWhenIdle = false;
          Raise(s => s.StatusUpdateEvent(PTR_SUE_IDLE));
        }
      }
    }

    int Result(int code, int extended = 0)
    {
      resultCode = code;
      resultCodeExtended = extended;
      return code;
    }

    bool Settable()
    {
      if (!opened) { Result(OPOS_E_CLOSED); return false; }
      Result(OPOS_SUCCESS);
      return true;
    }

    int CheckPrintable(int station)
    {
      if (!opened) return Result(OPOS_E_CLOSED);
      if (!claimed) return Result(OPOS_E_NOTCLAIMED);
      if (!enabled) return Result(OPOS_E_DISABLED);
      if (station != PTR_S_RECEIPT) return Result(OPOS_E_ILLEGAL);
      string fault = Setting("PRINTER_FAULT");
      if (fault == "cover-open") return Result(OPOS_E_EXTENDED, OPOS_EPTR_COVER_OPEN);
      if (fault == "paper-empty") return Result(OPOS_E_EXTENDED, OPOS_EPTR_REC_EMPTY);
      return OPOS_SUCCESS;
    }

    /// <summary>
    /// Turns print data into printed text: CR LF or LF ends a line, a paper cut (ESC|P, ESC|#P,
    /// ESC|#fP) prints as a cut line, ESC|#lF feeds # lines, other escape sequences print nothing.
    /// Each call ends on a line end.
    /// </summary>
    string Render(string data)
    {
      StringBuilder sb = new StringBuilder();
      int i = 0;
      while (i < data.Length)
      {
        char c = data[i];
        if (c == '\x1b' && i + 1 < data.Length && data[i + 1] == '|')
        {
          int j = i + 2, n = 0;
          while (j < data.Length && char.IsDigit(data[j])) n = n * 10 + (data[j++] - '0');
          int lower = j;
          while (j < data.Length && char.IsLower(data[j])) j++;
          string op = j < data.Length ? data.Substring(lower, j - lower + 1) : "";
          if (op == "P" || op == "fP")
          {
            if (sb.Length > 0 && sb[sb.Length - 1] != '\n') sb.Append('\n');
            sb.Append(CUT_LINE).Append('\n');
          }
          else if (op == "lF")
          {
            sb.Append('\n', Math.Max(n, 1));
          }
          i = j + 1;
          continue;
        }
        if (c != '\r') sb.Append(c);
        i++;
      }
      if (sb.Length == 0 || sb[sb.Length - 1] != '\n') sb.Append('\n');
      return sb.ToString();
    }

    void Output(string text)
    {
      string path = Setting("PRINTER_OUTPUT");
      if (path != "")
      {
        File.AppendAllText(path, text, new UTF8Encoding(false));
      }
      else
      {
        Console.Out.Write(text);
        Console.Out.Flush();
      }
    }

    void Raise(Action<_DPOSPrinterEvents> fire)
    {
      _DPOSPrinterEvents[] targets;
      lock (sinks) targets = new List<_DPOSPrinterEvents>(sinks.Values).ToArray();
      SendOrPostCallback deliver = _ => { foreach (_DPOSPrinterEvents s in targets) fire(s); };
      if (context != null) context.Post(deliver, null);
      else deliver(null);
    }

    static string Setting(string variable)
    {
      return Environment.GetEnvironmentVariable(variable) ?? "";
    }
  }
}
