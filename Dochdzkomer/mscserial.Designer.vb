' The terminal link form (see mscserial.vb); it holds the serial port component.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class mscserial
	Inherits System.Windows.Forms.Form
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
	Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
		Me.SuspendLayout()
		'
		'SerialPort1: 9600 baud, no parity, 8 data bits, 1 stop bit
		'
		Me.SerialPort1.BaudRate = 9600
		Me.SerialPort1.Parity = System.IO.Ports.Parity.None
		Me.SerialPort1.DataBits = 8
		Me.SerialPort1.StopBits = System.IO.Ports.StopBits.One
		'
		'mscserial
		'
		Me.ClientSize = New System.Drawing.Size(284, 61)
		Me.Name = "mscserial"
		Me.ShowInTaskbar = False
		Me.Text = "mscserial"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
