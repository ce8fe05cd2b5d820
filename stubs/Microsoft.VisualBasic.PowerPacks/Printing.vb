' Stand-in for the Visual Basic PowerPacks printing (Microsoft.VisualBasic.PowerPacks.Printing.PrintForm and Printing.Compatibility.VB6.Printer) – only the members Dochádzkomer calls.
Option Strict Off
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.PowerPacks.Printing

    ' Prints an image of a form's client area (the one print option the code uses) through System.Drawing.Printing.
    Public Class PrintForm
        Inherits Component

        Public Enum PrintOption
            CompatibleModeClientAreaOnly = 1
        End Enum

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction = PrintAction.PrintToPrinter
        Public Property PrinterSettings As PrinterSettings
        Public Property PrintFileName As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub Print(ByVal printForm As Form, ByVal printFormOption As PrintOption)
            Dim image As Bitmap = ClientAreaImage(printForm)
            Using doc As New PrintDocument()
                doc.DocumentName = DocumentName
                If PrinterSettings IsNot Nothing Then doc.PrinterSettings = PrinterSettings
                If PrintAction = PrintAction.PrintToFile Then
                    doc.PrinterSettings.PrintToFile = True
                    doc.PrinterSettings.PrintFileName = PrintFileName
                End If
                AddHandler doc.PrintPage, Sub(s, e)
                                              e.Graphics.DrawImage(image, e.MarginBounds.Location)
                                              e.HasMorePages = False
                                          End Sub
                If PrintAction = PrintAction.PrintToPreview Then
                    Using dlg As New PrintPreviewDialog()
                        dlg.Document = doc
                        dlg.ShowDialog()
                    End Using
                Else
                    doc.Print()
                End If
            End Using
            image.Dispose()
        End Sub

        ' The form's client area: its back colour, then each child control drawn at its place, bottom first.
        Private Shared Function ClientAreaImage(ByVal frm As Form) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, frm.ClientSize.Width), Math.Max(1, frm.ClientSize.Height))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(frm.BackColor)
            End Using
            For i As Integer = frm.Controls.Count - 1 To 0 Step -1
                Dim c As Control = frm.Controls(i)
                If c.Visible AndAlso c.Width > 0 AndAlso c.Height > 0 Then c.DrawToBitmap(bmp, c.Bounds)
            Next
            Return bmp
        End Function
    End Class

End Namespace

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    ' The VB6 Printer object. EndDoc ends the print job; the code draws nothing on the Printer
    ' (it offers no drawing member), so there is never a started page to send.
    Public Class Printer
        Public Sub EndDoc()
        End Sub
    End Class

End Namespace
