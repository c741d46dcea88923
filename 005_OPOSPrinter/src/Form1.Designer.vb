<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents POSPrinter1 As AxSMJOPOSPOSPrinterControlObjectLib.AxPOSPrinter
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
		Me.POSPrinter1 = New AxSMJOPOSPOSPrinterControlObjectLib.AxPOSPrinter
		CType(Me.POSPrinter1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Timer1
		'
		Me.Timer1.Interval = 3000
		'
		'POSPrinter1
		'
		Me.POSPrinter1.Enabled = True
		Me.POSPrinter1.Location = New System.Drawing.Point(0, 1)
		Me.POSPrinter1.Name = "POSPrinter1"
		Me.POSPrinter1.OcxState = CType(resources.GetObject("POSPrinter1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.POSPrinter1.Size = New System.Drawing.Size(35, 34)
		Me.POSPrinter1.TabIndex = 26
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(45, 36)
		Me.Controls.Add(Me.POSPrinter1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "OPOS POSPrinter"
		Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
		CType(Me.POSPrinter1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
