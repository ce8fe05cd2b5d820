Option Strict Off
Option Explicit On
Imports System.Net.Sockets
''' <summary>
''' The terminal link, used by frmMain.ComReceiv. Two transports, chosen by the Serialport setting
''' (frmMain.TimersAndSwitches.vb): CommPort 1..10 opens a serial port at 9600 baud, no parity, 8 data bits, 1 stop
''' bit; nastavserver = True (SerialPort above 10 in doch.ini) connects over TCP to nazovserveru:port1.
''' Both carry the raw request and reply bytes.
''' Linux has no COMn names: the device of COMn is read from the environment variable
''' DOCHADZKOMER_COMn (e.g. DOCHADZKOMER_COM3=/dev/ttyUSB0); without it COMn is /dev/ttyS(n-1),
''' and COMn itself on Windows.
''' </summary>
Partial Friend Class mscserial
	Inherits System.Windows.Forms.Form

	Public CommPort As Integer = 1
	Public port1 As Integer
	Public port2 As Integer
	Public port3 As Integer
	Public nazovserveru As String = "localhost"
	''' <summary>
	''' Version of the server link. From 1.1 on frmMain.ComReceiv hands the whole exchange to
	''' ComReceiv below; this link carries raw bytes, so frmMain drives the exchange itself.
	''' </summary>
	Public Verzia As Single = 1.0
	''' <summary>
	''' Line event of the port. This link reports none, so it stays 0.
	''' </summary>
	Public commevent As Short

	Dim zoServera As Boolean
	Dim serverOtvoreny As Boolean
	Dim spojenie As TcpClient
	Dim prijate As New System.Collections.Generic.List(Of Byte)

	''' <summary>
	''' True selects server mode and shows the port as 100 ("ServerCommport"), which is also what
	''' frmMain writes back to doch.ini as SerialPort.
	''' </summary>
	Public Property nastavserver() As Boolean
		Get
			nastavserver = zoServera
		End Get
		Set(ByVal Value As Boolean)
			zoServera = Value
			If Value Then CommPort = 100
		End Set
	End Property

	Public ReadOnly Property zoserveru() As Boolean
		Get
			zoserveru = zoServera
		End Get
	End Property

	''' <summary>
	''' True while the TCP connection to the server is up.
	''' </summary>
	Public ReadOnly Property aktivny() As Boolean
		Get
			aktivny = Not spojenie Is Nothing AndAlso spojenie.Connected
		End Get
	End Property

	''' <summary>
	''' Opens or closes the serial port. In server mode opening connects when no connection is up
	''' (an error is raised when the server does not answer); closing keeps the connection for the
	''' next job, diconnect drops it.
	''' </summary>
	Public Property portopen() As Boolean
		Get
			If zoServera Then
				portopen = serverOtvoreny
			Else
				portopen = SerialPort1.IsOpen
			End If
		End Get
		Set(ByVal Value As Boolean)
			If zoServera Then
				If Value And Not aktivny Then
					diconnect()
					spojenie = New TcpClient()
					Try
						spojenie.Connect(nazovserveru, port1)
					Catch
						spojenie.Close()
						spojenie = Nothing
						Throw
					End Try
					spojenie.NoDelay = True
				End If
				serverOtvoreny = Value
			ElseIf Value <> SerialPort1.IsOpen Then
				If Value Then
					SerialPort1.PortName = zariadenie(CommPort)
					SerialPort1.Open()
				Else
					SerialPort1.Close()
				End If
			End If
		End Set
	End Property

	Private Function zariadenie(ByVal n As Integer) As String
		zariadenie = Environment.GetEnvironmentVariable("DOCHADZKOMER_COM" & CStr(n))
		If zariadenie = "" Then
			If System.IO.Path.DirectorySeparatorChar = "\"c Then
				zariadenie = "COM" & CStr(n)
			Else
				zariadenie = "/dev/ttyS" & CStr(n - 1)
			End If
		End If
	End Function

	''' <summary>
	''' Sends the string as bytes: each character becomes the byte that Chr gave it (Asc, the ANSI
	''' code page), so Chr(200) goes out as 200. Bytes left over from an earlier reply are dropped
	''' first, so each reply starts at index 0.
	''' </summary>
	Public WriteOnly Property output() As String
		Set(ByVal Value As String)
			Dim data(Len(Value) - 1) As Byte
			Dim i As Integer
			For i = 1 To Len(Value)
				data(i - 1) = CByte(Asc(Mid(Value, i, 1)) And 255)
			Next
			If zoServera Then
				If Not aktivny Then Throw New InvalidOperationException("ServerCommport is not connected")
				citaj()
				prijate.Clear()
				spojenie.GetStream().Write(data, 0, data.Length)
			Else
				SerialPort1.DiscardInBuffer()
				SerialPort1.Write(data, 0, data.Length)
			End If
		End Set
	End Property

	''' <summary>
	''' Number of received bytes waiting to be read.
	''' </summary>
	Public ReadOnly Property inbuffercount() As Integer
		Get
			If zoServera Then
				If aktivny Then citaj()
				inbuffercount = prijate.Count
			ElseIf SerialPort1.IsOpen Then
				inbuffercount = SerialPort1.BytesToRead
			End If
		End Get
	End Property

	''' <summary>
	''' All received bytes as a Byte array (empty when none wait); they leave the buffer.
	''' </summary>
	Public ReadOnly Property input1() As Object
		Get
			Dim data() As Byte
			If zoServera Then
				If aktivny Then citaj()
				data = prijate.ToArray()
				prijate.Clear()
			ElseIf SerialPort1.IsOpen Then
				ReDim data(SerialPort1.BytesToRead - 1)
				SerialPort1.Read(data, 0, data.Length)
			Else
				data = New Byte() {}
			End If
			input1 = data
		End Get
	End Property

	' Moves what the socket holds into the receive buffer without blocking.
	Private Sub citaj()
		Dim n As Integer = spojenie.Available
		If n > 0 Then
			Dim data(n - 1) As Byte
			n = spojenie.GetStream().Read(data, 0, n)
			For i As Integer = 0 To n - 1
				prijate.Add(data(i))
			Next
		End If
	End Sub

	''' <summary>
	''' One whole exchange, as frmMain.ComReceiv does it: sends "b" and Out, waits up to one second
	''' for RecLen bytes and returns them, or Nothing when they do not come.
	''' </summary>
	Public Function ComReceiv(ByRef RecLen As Short, ByRef Out As String) As Object
		Dim start As Date = Now
		output = "b" & Out
		Do While inbuffercount < RecLen
			If (Now - start).TotalSeconds > 1 Then
				ComReceiv = Nothing
				Exit Function
			End If
			System.Threading.Thread.Sleep(1)
		Loop
		ComReceiv = input1
	End Function

	Public Sub debug_list(ByVal text As String)
		System.Diagnostics.Debug.WriteLine(text)
	End Sub

	''' <summary>
	''' Drops the server connection.
	''' </summary>
	Public Sub diconnect()
		serverOtvoreny = False
		If Not spojenie Is Nothing Then spojenie.Close()
		spojenie = Nothing
		prijate.Clear()
	End Sub

	Private Sub mscserial_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
		diconnect()
	End Sub
End Class

Partial Friend Class frmMain
	''' <summary>
	''' The program's one terminal link (the default instance of the form mscserial).
	''' </summary>
	Friend ReadOnly Property mscserial() As mscserial
		Get
			mscserial = My.Forms.mscserial
		End Get
	End Property
End Class
