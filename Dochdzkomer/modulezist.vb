''' <summary>
''' Reads the machine-wide environment settings from the registry and launches files or programs
''' through the Windows shell. getEnviroment relies on GetKeyValue and returns a fixed TEMP setting
''' if that call raises an error. Execute_moj opens a file with ShellExecute, using the program's
''' own folder as the working directory. It turns any failure code into a message box, so callers
''' receive no result.
''' </summary>
Module modulezist
    ''' <summary>
    ''' The ANSI entry point matches the ANSI string marshaling that a Declare uses by default.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" _
   Alias "ShellExecuteA" _
   (ByVal hWnd As Integer, _
   ByRef lpOperation As String, _
   ByRef lpFile As String, _
   ByRef lpParameters As String, _
   ByRef lpDirectory As String, _
   ByVal nShowCmd As Integer) As Integer
    ''' <summary>
    ''' Of these show commands, only SW_SHOWNORMAL is used in this module; it shows the window at
    ''' its normal size and position.
    ''' </summary>
    Private Const SW_HIDE As Short = 0
    Private Const SW_MAXIMIZE As Short = 3
    Private Const SW_MINIMIZE As Short = 6
    Private Const SW_RESTORE As Short = 9
    Private Const SW_SHOW As Short = 5
    Private Const SW_SHOWDEFAULT As Short = 10
    Private Const SW_SHOWMAXIMIZED As Short = 3
    Private Const SW_SHOWMINIMIZED As Short = 2
    Private Const SW_SHOWMINNOACTIVE As Short = 7
    Private Const SW_SHOWNA As Short = 8
    Private Const SW_SHOWNOACTIVATE As Short = 4
    Private Const SW_SHOWNORMAL As Short = 1
    'Return Constants
    Const ERROR_FILE_NOT_FOUND As Short = 2
    Const ERROR_PATH_NOT_FOUND As Short = 3
    Const ERROR_BAD_FORMAT As Short = 11
    Const SE_ERR_ACCESSDENIED As Short = 5
    Const SE_ERR_ASSOCINCOMPLETE As Short = 27
    Const SE_ERR_DDEBUSY As Short = 30
    Const SE_ERR_DDEFAIL As Short = 29
    Const SE_ERR_DDETIMEOUT As Short = 28
    Const SE_ERR_DLLNOTFOUND As Short = 32
    Const SE_ERR_NOASSOC As Short = 31
    Const SE_ERR_OOM As Short = 8
    Const SE_ERR_SHARE As Short = 26
    'end return constants
    Const STYLE_NORMAL As Short = 11
    ''' <summary>
    ''' The result is whatever GetKeyValue leaves in v; if that call raises an error, the handler
    ''' returns "TEMP=c:\temp\" instead.
    ''' </summary>
    Function getEnviroment() As String
        Dim v As String
        Dim e As String
        ' Starting from an empty string means an empty string is returned if v is never filled.
        v = ""
        On Error GoTo err_
        e = GetKeyValue(HKEY_LOCAL_MACHINE, _
        "SYSTEM\CurrentControlSet\Control\Session Manager\Environment", _
        0, v)
        getEnviroment = v
        Exit Function
err_:
        v = "TEMP=c:\temp\"
        getEnviroment = v
    End Function

    Public Sub Execute_moj(ByVal Me_hWnd As Integer, ByVal app_naz As String, ByVal par As String)
        Dim lRet As Integer

        ' This opens app_naz with par as its arguments; Me_hWnd owns any window the shell shows.
        lRet = ShellExecute(Me_hWnd, "open", app_naz, par, My.Application.Info.DirectoryPath, SW_SHOWNORMAL)

        ' ShellExecute returns a value above 32 on success, so only 0 to 32 reach a message; for
        ' example 2 reports "File not found" and an unlisted 4 reports "Unknown error 4".
        If lRet <= 32 Then

            Select Case lRet
                Case 0
                    MsgBox("Out of memory or resources", MsgBoxStyle.Exclamation, "Error")
                Case ERROR_FILE_NOT_FOUND
                    MsgBox("File not found", MsgBoxStyle.Exclamation, My.Application.Info.AssemblyName)
                Case ERROR_PATH_NOT_FOUND
                    MsgBox("Path not found", MsgBoxStyle.Exclamation, "Error")
                Case ERROR_BAD_FORMAT
                    MsgBox("Invalid .EXE file", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_ACCESSDENIED
                    MsgBox("File access denied", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_ASSOCINCOMPLETE
                    MsgBox("Invalid file name association", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_DDEBUSY
                    MsgBox("DDE busy", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_DDEFAIL
                    MsgBox("DDE transaction failed", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_DDETIMEOUT
                    MsgBox("DDE timeout", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_DLLNOTFOUND
                    MsgBox("DLL not found", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_NOASSOC
                    MsgBox("No associated application", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_OOM
                    MsgBox("Out of memory", MsgBoxStyle.Exclamation, "Error")
                Case SE_ERR_SHARE
                    MsgBox("Sharing violation", MsgBoxStyle.Exclamation, "Error")
                Case Else
                    MsgBox("Unknown error " & CStr(lRet), MsgBoxStyle.Exclamation, "Error")
            End Select
        End If

    End Sub

End Module
