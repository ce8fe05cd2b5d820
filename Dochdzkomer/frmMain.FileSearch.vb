' Two routines on the main form. DoplnVolno2 walks a run of consecutive days. For each day whose
' weekday flag is set in the nastrs record, it calls two modDennyPracCas routines for the
' following date, using the PeciRS key. FileSearch uses the Win32 FindFirstFile/FindNextFile calls
' to collect paths whose names match a Like pattern, and can descend into subfolders by calling
' itself. The form-level flag b is shared with those nested calls, so the result array is cleared
' only by the outermost call and keeps growing across all levels.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Microsoft
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


    Sub DoplnVolno2(ByRef od As Date, ByRef pocet As Short, ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim I As Short
        For I = 0 To pocet
            ' Weekday with its default first day gives 1 = Sunday through 7 = Saturday, and the
            ' flag checked is field 50 plus that number. The calls receive day od+I+1. For
            ' example, with od a Monday and I = 0, Weekday is 2, so field 52 decides whether
            ' Tuesday's date is passed on.
            Select Case Weekday(Date.FromOADate(DateValue(CStr(od)).ToOADate + I))
                Case 1
                    If nastrs.Fields(51).Value = True Then
                        ' In every Case, DelToltPec2 runs before PridajPec for the same date and
                        ' the same PeciRS field 0. PridajPec also receives PeciRS field 5 and
                        ' nastrs.
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
                Case 2
                    If nastrs.Fields(52).Value = True Then
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
                Case 3
                    If nastrs.Fields(53).Value = True Then
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
                Case 4
                    If nastrs.Fields(54).Value = True Then
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
                Case 5
                    If nastrs.Fields(55).Value = True Then
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
                Case 6
                    If nastrs.Fields(56).Value = True Then
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
                Case 7
                    If nastrs.Fields(57).Value = True Then
                        modDennyPracCas.DelToltPec2(Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1), PeciRS.Fields(0).Value, True)
                        modDennyPracCas.PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, Date.FromOADate(DateValue(CStr(od)).ToOADate + I + 1))
                    End If
            End Select
        Next I


    End Sub


    ''' <summary>
    ''' Set to True only around FileSearch's call to itself, so the nested call keeps the array
    ''' already filled.
    ''' </summary>
    Dim b As Boolean
    ''' <summary>
    ''' Returns the highest filled index of asMatchingFiles. Matches are stored from index 1 and
    ''' index 0 stays unused.
    ''' </summary>
    Function FileSearch(ByRef asMatchingFiles() As String, ByVal sRootPath As String, ByRef sSearchFor As String, Optional ByRef bRecursiveSearch As Boolean = True) As Integer

        ' Every failing statement is skipped, not only this one. UBound on an erased array raises
        ' an error, and that error is passed over too.
        On Error Resume Next 'Next line if root path does not exist

        ' Only the outermost call clears the caller's array.
        If Not b Then Erase asMatchingFiles

        ' Guarantees a trailing backslash so that sRootPath & name forms a full path, e.g.
        ' "C:\Data" becomes "C:\Data\".
        If VB.Right(sRootPath, 1) <> "\" Then sRootPath = sRootPath & "\"

        Dim sFoundRoots() As String

        Dim nDirCounter As Integer
        Dim nMchCntr As Integer
        Dim nFileNum As Integer
        Dim nCount As Integer

        ' Continues numbering after matches from earlier levels. On an erased array the failed
        ' UBound leaves this at 0.
        nMchCntr = UBound(asMatchingFiles)

        Dim WFD As WIN32_FIND_DATA
        Dim lRootHandle As Integer
        Dim sTempName As String

        ' -1 is the invalid-handle result: the folder could not be listed, so nothing is added.
        lRootHandle = FindFirstFile(sRootPath & "*", WFD)

        If lRootHandle <> -1 Then
            Do
                If WFD.dwFileAttributes And vbDirectory Then
                    ' cFileName is a fixed buffer padded with nulls, so the name is cut at the
                    ' first null.
                    sTempName = VB.Left(WFD.cFileName, InStr(1, WFD.cFileName, vbNullChar) - 1)
                    ' skip the dot entries
                    If sTempName <> "." And sTempName <> ".." Then
                        nDirCounter = nDirCounter + 1
                        If nDirCounter = 1 Then
                            ' sFoundRoots is local and also 1-based, so the first ReDim needs no
                            ' Preserve.
                            ReDim sFoundRoots(nDirCounter)
                        Else
                            ReDim Preserve sFoundRoots(nDirCounter)
                        End If
                        Dim sTempString As String
                        sTempString = sRootPath & sTempName
                        sFoundRoots(nDirCounter) = sTempString
                    End If
                Else
                    sTempName = VB.Left(WFD.cFileName, InStr(1, WFD.cFileName, vbNullChar) - 1)
                    ' Uses Like wildcards, e.g. "*.txt" matches "a.txt".
                    If sTempName Like sSearchFor Then
                        nMchCntr = nMchCntr + 1
                        ' The counter reaches 1 only when the array was empty, so dropping
                        ' Preserve loses nothing.
                        If nMchCntr = 1 Then
                            ReDim asMatchingFiles(1)
                        Else
                            ReDim Preserve asMatchingFiles(nMchCntr)
                        End If
                        asMatchingFiles(nMchCntr) = sRootPath & sTempName
                    End If
                End If
            Loop While FindNextFile(lRootHandle, WFD)

            ' The handle is closed before any nested call, so only one search handle is open at a
            ' time.
            nFileNum = FindClose(lRootHandle)

            If bRecursiveSearch Then
                For nCount = 1 To nDirCounter
                    Dim sNewSearchDir As String
                    sNewSearchDir = sFoundRoots(nCount)
                    ' b is reset after each nested call, and set again before the next one, since
                    ' a nested call itself clears b on return.
                    b = True
                    FileSearch(asMatchingFiles, sNewSearchDir, sSearchFor, bRecursiveSearch)
                    b = False
                Next
            End If
        End If

        ' If no level found a match, UBound fails on the erased array and the function returns 0.
        FileSearch = UBound(asMatchingFiles)

    End Function

End Class
