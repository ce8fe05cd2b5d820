Imports System.IO.Compression
Imports System.Windows.Forms
Imports Dochádzkomer

Public Class ImportTests
    ''' <summary>
    ''' Writes a one-sheet .xlsx workbook (sheet "zosit", first row the column names, inline
    ''' strings) with System.IO.Compression: the smallest file the import's Excel reader takes.
    ''' </summary>
    Friend Shared Function Workbook(rows As String()()) As String
        ' The workbook goes into the folder Harness.NewFolder returns, under the fixed name
        ' ludia.xlsx; the path is returned once the archive is written.
        Dim file = Path.Combine(Harness.NewFolder(), "ludia.xlsx")
        Dim cells As New Text.StringBuilder()
        For r = 0 To rows.Length - 1
            ' Sheet rows are numbered from 1, so array row 0, the column names, becomes sheet row
            ' 1.
            cells.Append("<row r=""" & (r + 1) & """>")
            For c = 0 To rows(r).Length - 1
                ' The cell reference is the column letter ChrW(65 + c) plus the row number: c = 2
                ' in array row 1 gives "C2". Escape turns XML special characters such as & and <
                ' into entities, so cell text cannot break the markup. Inline strings keep the
                ' text in the sheet itself, so no shared-strings part is needed.
                cells.Append("<c r=""" & ChrW(65 + c) & (r + 1) & """ t=""inlineStr""><is><t>" & Security.SecurityElement.Escape(rows(r)(c)) & "</t></is></c>")
            Next
            cells.Append("</row>")
        Next
        ' These are the parts of the package: content types, the package relationship to the
        ' workbook, the workbook naming its one sheet, the workbook's relationship to that sheet,
        ' and the sheet data. The Id rId1 links each relationship to its target.
        Dim parts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<?xml version=""1.0"" encoding=""UTF-8""?><Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/><Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<?xml version=""1.0"" encoding=""UTF-8""?><workbook xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main"" xmlns:r=""http://schemas.openxmlformats.org/officeDocument/2006/relationships""><sheets><sheet name=""zosit"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<?xml version=""1.0"" encoding=""UTF-8""?><Relationships xmlns=""http://schemas.openxmlformats.org/package/2006/relationships""><Relationship Id=""rId1"" Type=""http://schemas.openxmlformats.org/officeDocument/2006/relationships/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", "<?xml version=""1.0"" encoding=""UTF-8""?><worksheet xmlns=""http://schemas.openxmlformats.org/spreadsheetml/2006/main""><sheetData>" & cells.ToString() & "</sheetData></worksheet>"}}
        ' In Create mode the archive is finished when it is disposed, so the file is complete only
        ' after this block ends, before its path is returned.
        Using z = ZipFile.Open(file, ZipArchiveMode.Create)
            For Each p In parts
                ' Each entry's writer is closed before the next CreateEntry, since a Create-mode
                ' archive allows only one open entry stream at a time; StreamWriter writes UTF-8
                ' without a byte-order mark, matching the declared encoding.
                Using w As New StreamWriter(z.CreateEntry(p.Key).Open())
                    w.Write(p.Value)
                End Using
            Next
        End Using
        Return file
    End Function

    ''' <summary>Imports employees through Súbor → Import pracovníkov (the touch-only mode keeps the terminal out).</summary>
    Friend Shared Sub Import(f As frmMain, rows As String()())
        ' With no department yet, one is added with key 1, so rows whose "oddelenie" is 1 have a
        ' department to refer to. The recordset opened for this test is not kept, and the second
        ' one below does the adding.
        If datadb.OpenRecordset("SELECT * FROM Oddelenia").EOF Then
            Dim rs = datadb.OpenRecordset("SELECT * FROM Oddelenia")
            rs.AddNew() : rs.Fields(0).Value = 1 : rs.Fields(1).Value = "Výroba" : rs.Fields(4).Value = -1 : rs.Update()
            ' The main form's groups are refreshed after the insert, before the import runs.
            f.ShowGroups()
        End If
        lentouch = True
        ' The open-file dialog is answered in advance with the workbook's path, its slashes turned
        ' into backslashes.
        Harness.AnswerFileDialog(f.CommonDialog2Open, Workbook(rows).Replace("/", "\"))
        ' The handler is called directly, with the menu item as sender, just as a click would call
        ' it.
        f.mnuhromadne_Click(f.mnuhromadne, EventArgs.Empty)
    End Sub

    ''' <summary>A fresh database with two employees, Adam and Beata, imported from a workbook.</summary>
    Friend Shared Function TwoPeople() As frmMain
        Dim f = Harness.NewDatabaseFile()
        f.SDatabase = 2 ' current employees, as doch.ini sets it at start
        ' Both employees get department 1, which Import adds when Oddelenia is empty.
        Import(f, {({"meno", "kod", "oddelenie"}), ({"Adam", "0000000000000A01", "1"}), ({"Beata", "0000000000000B02", "1"})})
        Return f
    End Function

    <Fact>
    Public Sub ImportEmployeesFromWorkbook()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' The first code is given in lower case and Beata's oscis and birth are
                        ' left empty. The assertions show the code stored in upper case and
                        ' "1.2.1995" read day first, as 1 February 1995.
                        Import(f, {({"meno", "kod", "oscis", "birth"}), ({"Adam", "0000000000000a01", "77", "1.2.1995"}), ({"Beata", "0000000000000B02", "", ""})})
                        Dim rs = datadb.OpenRecordset("SELECT Name, Kode, kodj, Birth, State FROM Persons ORDER BY Name")
                        ' The failure message joins the messages the import showed, so an import
                        ' that stopped says why.
                        Assert.False(rs.EOF, String.Join(" | ", Harness.Messages))
                        ' Name is trimmed before comparing, so padding in the stored value does
                        ' not matter.
                        Assert.Equal("Adam", Trim(rs.Fields(0).Value))
                        Assert.Equal("0000000000000A01", CStr(rs.Fields(1).Value))
                        Assert.Equal("77", CStr(rs.Fields(2).Value))
                        Assert.Equal(#2/1/1995#, CDate(rs.Fields(3).Value))
                        rs.MoveNext()
                        Assert.Equal("Beata", Trim(rs.Fields(0).Value))
                        rs.MoveNext()
                        ' Ordering by Name puts Adam first; EOF after Beata means exactly two rows
                        ' were added.
                        Assert.True(rs.EOF)
                    End Sub)
    End Sub

    ''' <summary>A code given twice in the sheet, once with a trailing space, stops the import: nobody is added.</summary>
    <Fact>
    Public Sub ImportStopsAtACodeGivenTwice()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        ' The second code differs only by a trailing space, yet the message counts
                        ' the code twice, so the import trims codes before comparing them.
                        Import(f, {({"meno", "kod"}), ({"Adam", "0000000000000A01"}), ({"Beata", "0000000000000A01 "})})
                        Assert.Contains(Harness.Messages, Function(m) m.Contains("0000000000000A01 je spomenutý 2 krát"))
                        Assert.Empty(Rows("SELECT Name FROM Persons"))
                    End Sub)
    End Sub
End Class
