// Stand-in for the interop types of the receipt printer's ActiveX control: its dispatch interface and its event interface.
namespace SMJOPOSPOSPrinterControlObjectLib
{
  using System.Runtime.InteropServices;

  /// <summary>
  /// The control's interface: the methods and properties the wrapper forwards to.
  /// </summary>
  [Guid("995FF584-C2AD-469E-A662-BAB684F5375B")]
  public interface _DPOSPrinter
  {
    int Open(string DeviceName);
    int ClaimDevice(int Timeout);
    int ReleaseDevice();
    int Close();
    int TransactionPrint(int Station, int Control);
    int RotatePrint(int Station, int Rotation);
    int PrintNormal(int Station, string Data);

    int ResultCode { get; }
    int ResultCodeExtended { get; }
    int State { get; }
    int RecLinesToPaperCut { get; }
    bool CapCoverSensor { get; }
    bool CapRecEmptySensor { get; }
    int PowerNotify { get; set; }
    int CharacterSet { get; set; }
    int BinaryConversion { get; set; }
    bool DeviceEnabled { get; set; }
    bool AsyncMode { get; set; }
    bool FlagWhenIdle { get; set; }
  }

  /// <summary>
  /// The control's event interface; the wrapper's event multicaster implements it.
  /// </summary>
  [Guid("39FB427A-3450-4C35-B3AF-AB27EC48319F")]
  public interface _DPOSPrinterEvents
  {
    void DirectIOEvent(int eventNumber, ref int pData, ref string pString);
    void ErrorEvent(int resultCode, int resultCodeExtended, int errorLocus, ref int pErrorResponse);
    void OutputCompleteEvent(int outputID);
    void StatusUpdateEvent(int status);
  }
}
