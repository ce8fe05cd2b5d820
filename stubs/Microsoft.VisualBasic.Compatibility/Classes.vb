' Stand-in for FixedLengthString and FileListBox of the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6) – only the members Dochádzkomer calls.
Option Strict Off
Imports System
Imports System.IO
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ' A VB6 String * n: the value is always n characters, padded with spaces or cut.
    Public Class FixedLengthString
        Private ReadOnly len As Integer
        Private str As String

        Public Sub New(ByVal maxLength As Integer)
            len = maxLength
            str = New String(ChrW(0), maxLength)
        End Sub

        Public Property Value() As String
            Get
                Return str
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                str = If(v.Length >= len, v.Substring(0, len), v.PadRight(len))
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return str
        End Function
    End Class

    ' VB6 FileListBox: lists the files of the current folder that match Pattern.
    Public Class FileListBox
        Inherits ListBox

        Private _pattern As String = "*.*"

        Public Property Pattern() As String
            Get
                Return _pattern
            End Get
            Set(ByVal v As String)
                _pattern = v
                Items.Clear()
                For Each p As String In v.Split(";"c)
                    For Each f As String In Directory.GetFiles(Directory.GetCurrentDirectory(), p.Trim())
                        Items.Add(Path.GetFileName(f))
                    Next
                Next
            End Set
        End Property
    End Class

End Namespace
