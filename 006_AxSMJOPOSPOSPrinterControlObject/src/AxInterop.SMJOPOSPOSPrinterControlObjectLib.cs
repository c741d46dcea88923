namespace AxSMJOPOSPOSPrinterControlObjectLib
{
  using System.Runtime.InteropServices;
  using System.Windows.Forms;
  using AxHost = System.Windows.Forms.AxHost;

  /// <summary>
  /// Event arguments for the DirectIOEvent event.
  /// </summary>
  public class _DPOSPrinterEvents_DirectIOEventEvent
  {
    public int eventNumber; 
    /// <summary>
    /// These are writable fields because handlers set the reply here, and the multicaster passes it
    /// back to the device.
    /// </summary>
    public int pData; 
    public string pString; 

    public _DPOSPrinterEvents_DirectIOEventEvent(int eventNumber, int pData, string pString)
    {
      this.eventNumber = eventNumber;
      this.pData = pData;
      this.pString = pString;
    }
  }

  /// <summary>
  /// Event arguments for the ErrorEvent event.
  /// </summary>
  public class _DPOSPrinterEvents_ErrorEventEvent
  {
    public int resultCode; 
    public int resultCodeExtended; 
    public int errorLocus; 
    /// <summary>
    /// Handlers may overwrite this, and its final value goes back to the device.
    /// </summary>
    public int pErrorResponse; 

    public _DPOSPrinterEvents_ErrorEventEvent(int resultCode, int resultCodeExtended, int errorLocus, int pErrorResponse)
    {
      this.resultCode = resultCode;
      this.resultCodeExtended = resultCodeExtended;
      this.errorLocus = errorLocus;
      this.pErrorResponse = pErrorResponse;
    }
  }

  /// <summary>
  /// Event arguments for the OutputCompleteEvent event.
  /// </summary>
  public class _DPOSPrinterEvents_OutputCompleteEventEvent
  {
    public int outputID; 

    public _DPOSPrinterEvents_OutputCompleteEventEvent(int outputID)
    {
      this.outputID = outputID;
    }
  }

  /// <summary>
  /// Event arguments for the StatusUpdateEvent event.
  /// </summary>
  public class _DPOSPrinterEvents_StatusUpdateEventEvent
  {
    public int status; 

    public _DPOSPrinterEvents_StatusUpdateEventEvent(int status)
    {
      this.status = status;
    }
  }


  /// <summary>
  /// Multicasts COM events to .NET delegates.
  /// </summary>
  [ClassInterfaceAttribute(ClassInterfaceType.None)]
  public class AxPOSPrinterEventMulticaster : SMJOPOSPOSPrinterControlObjectLib._DPOSPrinterEvents
  {
    private AxPOSPrinter parent;

    public AxPOSPrinterEventMulticaster(AxPOSPrinter parent)
    {
      this.parent = parent;
    }
    
    public virtual void DirectIOEvent(int eventNumber, ref int pData, ref string pString)
    {
      _DPOSPrinterEvents_DirectIOEventEvent e = new _DPOSPrinterEvents_DirectIOEventEvent((int)eventNumber, (int)pData, (string)pString);
      // Handlers see parent as the sender.
      this.parent.RaiseOnDirectIOEvent(parent, e);
      // Copy back only after the handlers return, so the values the last handler left in e reach
      // the device through the ref parameters. If no handler changes them, the device gets its own
      // values back.
      pData = e.pData;
      pString = e.pString;
    }


    public virtual void ErrorEvent(int resultCode, int resultCodeExtended, int errorLocus, ref int pErrorResponse)
    {
      // The device's current response is copied in, so a handler that leaves it alone returns it
      // unchanged.
      _DPOSPrinterEvents_ErrorEventEvent e = new _DPOSPrinterEvents_ErrorEventEvent((int)resultCode, (int)resultCodeExtended, (int)errorLocus, (int)pErrorResponse);
      this.parent.RaiseOnErrorEvent(parent, e);
      // This is written back after the handlers run, and is how the application tells the device
      // how to respond to the error.
      pErrorResponse = e.pErrorResponse;
    }


    /// <summary>
    /// No reply goes back for this notification, so changes a handler makes to e are dropped.
    /// </summary>
    public virtual void OutputCompleteEvent(int outputID)
    {
      _DPOSPrinterEvents_OutputCompleteEventEvent e = new _DPOSPrinterEvents_OutputCompleteEventEvent((int)outputID);
      this.parent.RaiseOnOutputCompleteEvent(parent, e);
    }


    public virtual void StatusUpdateEvent(int status)
    {
      _DPOSPrinterEvents_StatusUpdateEventEvent e = new _DPOSPrinterEvents_StatusUpdateEventEvent((int)status);
      this.parent.RaiseOnStatusUpdateEvent(parent, e);
    }


    
  }

  /// <summary>
  ///Represents the method that will handle the DirectIOEvent event of an <see cref="AxPOSPrinter"/>.
  /// </summary>
  public delegate void _DPOSPrinterEvents_DirectIOEventEventHandler(object sender, _DPOSPrinterEvents_DirectIOEventEvent e);

  /// <summary>
  ///Represents the method that will handle the ErrorEvent event of an <see cref="AxPOSPrinter"/>.
  /// </summary>
  public delegate void _DPOSPrinterEvents_ErrorEventEventHandler(object sender, _DPOSPrinterEvents_ErrorEventEvent e);

  /// <summary>
  ///Represents the method that will handle the OutputCompleteEvent event of an <see cref="AxPOSPrinter"/>.
  /// </summary>
  public delegate void _DPOSPrinterEvents_OutputCompleteEventEventHandler(object sender, _DPOSPrinterEvents_OutputCompleteEventEvent e);

  /// <summary>
  ///Represents the method that will handle the StatusUpdateEvent event of an <see cref="AxPOSPrinter"/>.
  /// </summary>
  public delegate void _DPOSPrinterEvents_StatusUpdateEventEventHandler(object sender, _DPOSPrinterEvents_StatusUpdateEventEvent e);

 
}
