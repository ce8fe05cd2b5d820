' Builds byte-framed commands and sends them to a fingerprint unit over the serial port through
' ComReceiv, to delete an entry at a slot, assign slots to an employee index, and upload template
' data block by block. Posli_nastav_code parses description strings into reader/slot pairs,
' uploads the template to each pair with prenes_do_fiu, then sends one record listing those slots.
' Each method opens the port itself and closes it before returning, so calls must not overlap.
' Slot numbers are sent as two bytes, high then low.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Function vymaz_fo_fiu(ByVal Fiu As Short, ByVal cit As Short) As Boolean
        Dim stp As Short
        Dim desat As String
        Dim pomres As Object

        On Error GoTo ERROR1

        mscserial.portopen = True

        stp = 2
        ' The slot is split into two bytes, so Fiu 300 goes out as Chr(1) & Chr(44).
        desat = Chr(29) & "S" & Chr(Fiu \ 256) & Chr(Fiu Mod 256)
        pomres = ComReceiv(stp, desat)
        ' A Nothing reply means the unit did not answer, so the function returns its default
        ' False.
        If IsNothing(pomres) Then
            mscserial.portopen = False
            Exit Function
        End If

        MsgBox("Paket odoslaný")

        vymaz_fo_fiu = True
ERROR1:
        If mscserial.portopen Then mscserial.portopen = False
    End Function

    Private Sub nastav_poziciu()
        Dim pindx As Short
        Dim fi1 As Short
        Dim fi2 As Short
        Dim stp As Short
        Dim desat As String
        Dim pomres As Object

        ' The replies are converted to Short implicitly, and non-numeric input throws before the
        ' error handler is set.
        pindx = InputBox("Zadaj pindex zamestnanca ")
        fi1 = InputBox("Zadaj miesto vo FIU ")
        fi2 = InputBox("Zadaj miesto vo FIU1 ")

        On Error GoTo ERROR1

        mscserial.portopen = True

        stp = 2
        ' The employee index goes out as a single character, followed by the two slots tagged "Q"
        ' and "S".
        desat = Chr(13) & Chr(pindx) & "Q" & Chr(fi1 \ 256) & Chr(fi1 Mod 256) & "S" & Chr(fi2 \ 256) & Chr(fi2 Mod 256)
        pomres = ComReceiv(stp, desat)
        If IsNothing(pomres) Then
            mscserial.portopen = False
            Exit Sub
        End If

        MsgBox("Paket odoslaný")

ERROR1:
        If mscserial.portopen Then mscserial.portopen = False

    End Sub

    Function prenes_do_fiu(ByVal odtl As String, ByVal Fiu As Short, ByVal cit As Short) As Boolean
        Dim br As Object
        Dim stp As Short
        Dim desat As String
        Dim pomres As Object
        Dim pomres1 As Boolean
        Dim pomrest As Boolean
        Dim bla As Short
        Dim pomi As Short
        Dim pomj As Short

        If Trim(odtl) = "" Then
            Exit Function
        End If

        mscserial.portopen = True
        bla = 0

' Each pass sends 64 characters of odtl as four 16-character chunks with code 30, then commits
' them as block bla to slot Fiu with code 31. For bla=2 and pomi=1, the chunk starts at 1+128+16 =
' 145.
prenes:
        For pomi = 0 To 3
            stp = 3
            desat = Chr(30) & Chr(cit) & Chr(pomi) & Mid(odtl, 1 + bla * 64 + pomi * 16, 16)
            pomres = ComReceiv(stp, desat)
            If IsNothing(pomres) Then
                mscserial.portopen = False
                GoTo ERROR1
            End If
            ' The third element of the reply must be nonzero to count as an acknowledgement.
            pomres1 = pomres(2) <> 0
            If Not pomres1 Then
                GoTo ERROR1
            End If
        Next
        stp = 3
        desat = Chr(31) & Chr(cit) & Chr(Fiu \ 256) & Chr(Fiu Mod 256) & Chr(bla)
        pomres = ComReceiv(stp, desat)
        If IsNothing(pomres) Then
            mscserial.portopen = False
            GoTo ERROR1
        End If
        pomres1 = pomres(2) <> 0
        If Not pomres1 Then
            GoTo ERROR1
        End If
        bla = bla + 1
        ' Blocks 0 to 8 are sent, nine in all, covering 576 characters.
        If bla > 8 Then
            prenes_do_fiu = True
            GoTo duj
        End If
        GoTo prenes

ERROR1:
        MsgBox("chyba komunikacie")
        prenes_do_fiu = False
duj:
        If mscserial.portopen Then mscserial.portopen = False
    End Function

    Sub Posli_nastav_code(ByVal pindex As Byte, ByVal pouz1 As Boolean, ByVal odtl As String, ByVal popis1 As String, ByVal pouz2 As Boolean, ByVal odt2 As String, ByVal popis2 As String)
        Dim pomkod As String
        Dim stp As Byte
        Dim desat As String
        Dim pomres As Object
        Dim pomi As Byte
        Dim pomj As Byte
        Dim fiunum As Short
        Dim pomres1 As Boolean

        desat = ""
        If pouz1 Then
            pomkod = popis1
            Do While Len(pomkod) > 0
                ' Each 5-character entry holds a 2-digit reader number and a 3-digit slot, so
                ' "04123" gives stp 89 and slot 123. Entries with stp 101 or more are skipped but
                ' still consumed.
                stp = 81 + 2 * CByte(Strings.Left(pomkod, 2))
                fiunum = CShort(Mid(pomkod, 3, 3))
                If stp < 101 Then
                    ' A failed upload ends the sub before the slot record is sent.
                    If Not prenes_do_fiu(odtl, fiunum, stp) Then Exit Sub
                    desat = desat & Chr(stp) & Chr(CShort(Mid(pomkod, 3, 3)) \ 256) & Chr(CShort(Mid(pomkod, 3, 3)) Mod 256)
                End If
                pomkod = Mid(pomkod, 6)
            Loop
        End If
        If pouz2 Then
            pomkod = popis2
            Do While Len(pomkod) > 0
                stp = 81 + 2 * CByte(Strings.Left(pomkod, 2))
                fiunum = CShort(Mid(pomkod, 3, 3))
                If stp < 101 Then
                    If Not prenes_do_fiu(odt2, fiunum, stp) Then Exit Sub
                    desat = desat & Chr(stp) & Chr(CShort(Mid(pomkod, 3, 3)) \ 256) & Chr(CShort(Mid(pomkod, 3, 3)) Mod 256)
                End If
                pomkod = Mid(pomkod, 6)
            Loop
        End If

        ' The record is sent only while it holds at most nine 3-character entries. It is
        ' zero-padded to exactly 30 characters after Chr(13) and the employee index.
        If Len(desat) < 30 Then
            desat = desat & New String(Chr(0), 30)
            desat = Chr(13) & Chr(pindex) & Strings.Left(desat, 30)
            On Error GoTo ERROR1

            mscserial.portopen = True

            pomres = ComReceiv(2, desat)
            If IsNothing(pomres) Then
                mscserial.portopen = False
                ' Shows an error message when the unit gives no reply.
                msgbox1(Modulespol.TEXT22, MsgBoxStyle.Critical, Modulespol.Text1, Nothing, Nothing)
                Exit Sub
            End If
ERROR1:
            If mscserial.portopen Then mscserial.portopen = False
        End If
    End Sub
End Class
