/*
 * Wraps the printer control in a Windows Forms AxHost so that a form can hold it and call it like
 * a .NET control. AttachInterfaces fills ocx from the created control. CreateSink then hooks an
 * AxPOSPrinterEventMulticaster to the control's _DPOSPrinterEvents connection point, and the
 * multicaster calls the internal Raise methods, which fire the public events. Each property and
 * method forwards straight to ocx and throws InvalidActiveXStateException while ocx is still null.
 * When base.CreateHandle throws NotSupportedException and GetOcx gives null, CreateHandle builds
 * the control object itself and advises the multicaster on it directly.
 */
namespace AxSMJOPOSPOSPrinterControlObjectLib
{
  using System;
  using System.ComponentModel;
  using System.Windows.Forms;
  using AxHost = System.Windows.Forms.AxHost;

  /// <summary>
  /// Hosts the POSPrinter control on a form and forwards its methods, properties and events.
  /// </summary>
  [AxHost.Clsid("{8F697AEF-6FF2-47A5-B80B-5355E151414E}")]
  [DesignTimeVisible(true)]
  [DefaultEvent("DirectIOEvent")]
  public class AxPOSPrinter : AxHost
  {
    /// <summary>
    /// The control's interface that every member forwards to. It is null until AttachInterfaces or
    /// the CreateHandle fallback sets it.
    /// </summary>
    private SMJOPOSPOSPrinterControlObjectLib._DPOSPrinter ocx;

    /// <summary>
    /// Receives the control's events and passes them to the Raise methods below. It is created in
    /// CreateSink or in the CreateHandle fallback.
    /// </summary>
    private AxPOSPrinterEventMulticaster eventMulticaster;

    /// <summary>
    /// Connection-point link made in CreateSink and broken in DetachSink. It stays null when the
    /// CreateHandle fallback runs, because Advise is used there instead.
    /// </summary>
    private AxHost.ConnectionPointCookie cookie;

    /// <summary>
    /// The class id string is the same GUID as the Clsid attribute; AxHost creates the COM control
    /// from it.
    /// </summary>
    public AxPOSPrinter() :
        base("8F697AEF-6FF2-47A5-B80B-5355E151414E")
    {
    }

    public virtual int ResultCode
    {
      get
      {
        // ocx is null before the control exists or after a failed cast in AttachInterfaces. The
        // exception then names the member and whether it was a get, a set or a method call,
        // instead of surfacing as a NullReferenceException.
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("ResultCode", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.ResultCode;
      }
    }

    public virtual int ResultCodeExtended
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("ResultCodeExtended", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.ResultCodeExtended;
      }
    }

    /// <summary>
    /// The control's State property, renamed because AxHost already has a State.
    /// </summary>
    public virtual int CtlState
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("CtlState", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.State;
      }
    }

    public virtual int RecLinesToPaperCut
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("RecLinesToPaperCut", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.RecLinesToPaperCut;
      }
    }

    public virtual bool CapCoverSensor
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("CapCoverSensor", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.CapCoverSensor;
      }
    }

    public virtual bool CapRecEmptySensor
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("CapRecEmptySensor", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.CapRecEmptySensor;
      }
    }

    public virtual int PowerNotify
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("PowerNotify", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.PowerNotify;
      }
      set
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("PowerNotify", AxHost.ActiveXInvokeKind.PropertySet);
        }
        // The value goes to the control unchanged, with no range check here; the control alone
        // decides which values it accepts.
        this.ocx.PowerNotify = value;
      }
    }

    public virtual int CharacterSet
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("CharacterSet", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.CharacterSet;
      }
      set
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("CharacterSet", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.CharacterSet = value;
      }
    }

    public virtual int BinaryConversion
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("BinaryConversion", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.BinaryConversion;
      }
      set
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("BinaryConversion", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.BinaryConversion = value;
      }
    }

    public virtual bool DeviceEnabled
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("DeviceEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.DeviceEnabled;
      }
      set
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("DeviceEnabled", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.DeviceEnabled = value;
      }
    }

    public virtual bool AsyncMode
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("AsyncMode", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.AsyncMode;
      }
      set
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("AsyncMode", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.AsyncMode = value;
      }
    }

    public virtual bool FlagWhenIdle
    {
      get
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("FlagWhenIdle", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.FlagWhenIdle;
      }
      set
      {
        if ((this.ocx == null))
        {
          throw new AxHost.InvalidActiveXStateException("FlagWhenIdle", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.FlagWhenIdle = value;
      }
    }

    /// <summary>
    /// These events are raised only through the Raise methods, which the multicaster calls. With no
    /// handler attached, an incoming event is dropped.
    /// </summary>
    public event _DPOSPrinterEvents_DirectIOEventEventHandler DirectIOEvent;

    public event _DPOSPrinterEvents_ErrorEventEventHandler ErrorEvent;

    public event _DPOSPrinterEvents_OutputCompleteEventEventHandler OutputCompleteEvent;

    public event _DPOSPrinterEvents_StatusUpdateEventEventHandler StatusUpdateEvent;

    public virtual int Open(string deviceName)
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("Open", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      // Returns the control's integer result as it is. The wrapper neither checks the value nor
      // turns it into an exception, and the other methods below do the same.
      return this.ocx.Open(deviceName);
    }

    public virtual int ClaimDevice(int timeout)
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("ClaimDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.ClaimDevice(timeout);
    }

    public virtual int ReleaseDevice()
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("ReleaseDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.ReleaseDevice();
    }

    public virtual int Close()
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("Close", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.Close();
    }

    public virtual int TransactionPrint(int station, int control)
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("TransactionPrint", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.TransactionPrint(station, control);
    }

    public virtual int RotatePrint(int station, int rotation)
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("RotatePrint", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.RotatePrint(station, rotation);
    }

    public virtual int PrintNormal(int station, string data)
    {
      if ((this.ocx == null))
      {
        throw new AxHost.InvalidActiveXStateException("PrintNormal", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.PrintNormal(station, data);
    }

    protected override void CreateSink()
    {
      try
      {
        // The multicaster must exist before the cookie, because the cookie connects this object to
        // ocx's _DPOSPrinterEvents connection point.
        this.eventMulticaster = new AxPOSPrinterEventMulticaster(this);
        // If ocx is null or the control offers no such connection point, the exception is caught
        // here. The control keeps working, but none of the four events fires.
        this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SMJOPOSPOSPrinterControlObjectLib._DPOSPrinterEvents));
      }
      catch (System.Exception)
      {
      }
    }

    protected override void DetachSink()
    {
      try
      {
        // cookie is null if CreateSink failed or the CreateHandle fallback ran. The resulting
        // exception is caught, so teardown continues.
        this.cookie.Disconnect();
      }
      catch (System.Exception)
      {
      }
    }

    protected override void AttachInterfaces()
    {
      try
      {
        // A null from GetOcx casts to null without error. A control that does not implement
        // _DPOSPrinter makes the cast throw, which is caught and leaves ocx null, so later member
        // calls throw InvalidActiveXStateException.
        this.ocx = ((SMJOPOSPOSPrinterControlObjectLib._DPOSPrinter)(this.GetOcx()));
      }
      catch (System.Exception)
      {
      }
    }

    /// <summary>
    /// Where AxHost has no COM (Mono), it cannot create the control's window and GetOcx() stays
    /// null: the wrapper then binds to the control object itself and goes without the native handle.
    /// </summary>
    protected override void CreateHandle()
    {
      // The exception filter takes NotSupportedException only while GetOcx() is null. When a real
      // control exists, or for any other exception, the exception propagates unchanged.
      try
      {
        base.CreateHandle();
      }
      catch (NotSupportedException) when (this.GetOcx() == null)
      {
        // Keeps a repeated CreateHandle call from making a second control and registering the
        // multicaster twice once the fallback has set ocx.
        if (this.ocx == null)
        {
          SMJOPOSPOSPrinterControlObjectLib.POSPrinter control = new SMJOPOSPOSPrinterControlObjectLib.POSPrinter();
          // The POSPrinter object itself serves as the _DPOSPrinter interface. Advise registers
          // the multicaster on it in place of the connection-point cookie, so cookie stays null.
          this.ocx = control;
          this.eventMulticaster = new AxPOSPrinterEventMulticaster(this);
          control.Advise(this.eventMulticaster);
        }
      }
    }

    internal void RaiseOnDirectIOEvent(object sender, _DPOSPrinterEvents_DirectIOEventEvent e)
    {
      // The check skips the call when no handler is attached. The sender given by the multicaster
      // is passed on unchanged, and the other three Raise methods work the same way.
      if ((this.DirectIOEvent != null))
      {
        this.DirectIOEvent(sender, e);
      }
    }

    internal void RaiseOnErrorEvent(object sender, _DPOSPrinterEvents_ErrorEventEvent e)
    {
      if ((this.ErrorEvent != null))
      {
        this.ErrorEvent(sender, e);
      }
    }

    internal void RaiseOnOutputCompleteEvent(object sender, _DPOSPrinterEvents_OutputCompleteEventEvent e)
    {
      if ((this.OutputCompleteEvent != null))
      {
        this.OutputCompleteEvent(sender, e);
      }
    }

    internal void RaiseOnStatusUpdateEvent(object sender, _DPOSPrinterEvents_StatusUpdateEventEvent e)
    {
      if ((this.StatusUpdateEvent != null))
      {
        this.StatusUpdateEvent(sender, e);
      }
    }
  }
}
