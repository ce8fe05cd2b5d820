' Dialog form for entering or editing an employee: it checks the typed fields, enrols fingerprints
' through the "fiu" native library, and hides itself on OK so the caller can read the values.
' Fingerprint enrolment runs through Nacit_odtlac: it starts the library, gets a device, registers
' three samples, scores them against each other, and turns the best-scoring image into a template
' string. Nacit_odtlac writes status text into a label, and the click handlers show that text when
' enrolment fails. cmdOK_Click runs Verify over each field in a fixed order and stops at the first
' failure. Cancel and close set the shared bCancel flag, which the caller checks after the dialog
' ends.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmPerson
    Inherits System.Windows.Forms.Form

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		On Error GoTo Hata
		' WebString is shared state read by frmHelp.zobraz_help, so it must be set before that
		' call. Any error in the sequence shows text69 instead of the help window.
		WebString = "\Help\Okna\Novy_zamestnanec.htm"
		frmHelp.zobraz_help()
		' The 5500 x 3500 twips are converted to pixels so the help window keeps its size from the
		' twips-based layout.
		frmHelp.Width = VB6.TwipsToPixelsX(5500)
		frmHelp.Height = VB6.TwipsToPixelsY(3500)
        frmHelp.ShowDialog()
        Exit Sub
Hata: 
		msgbox1(text69, MsgBoxStyle.OkOnly, "")
	End Sub
	
	''' <summary>
	''' Maps 0, 1 and 2 to the three consecutive slot constants 61440, 61441 and 61442. Any other
	''' index leaves temp at its default of 0. Nacit_odtlac uses it for clearing and comparing
	''' slots.
	''' </summary>
	Private Function DispInfo_SpIndexBuf(ByVal i As Short) As Integer
		'-----------------------------------------------------------------------------
		'  FUNCTION:    getSpIndexBuf()
		'  PARAMETERS:  index of the specific buffer
		'  RETURN:      Dimva specifik buffer constant stilart
		'  PURPOSE:     omvandlar och kollar om index
		'-----------------------------------------------------------------------------
		
		Dim temp As Integer
		
		If (i = 0) Then
			temp = 61440
        End If

		If (i = 1) Then
			temp = 61441
        End If
		
		If (i = 2) Then
			temp = 61442
        End If
		
		DispInfo_SpIndexBuf = temp
		
	End Function
	
    ''' <summary>
    ''' Returns 0, 1 or 2 unchanged, and 0 for any other index, so an out-of-range index falls back
    ''' to the first mono buffer.
    ''' </summary>
    Private Function DispInfo_MonoBuf(ByVal i As Short) As Integer
        '-----------------------------------------------------------------------------
        '  FUNCTION:    getMonoBuf()
        '  PARAMETERS:  index of the Mono Buffer
        '  RETURN:      Returns the mono buffer constant
        '  PURPOSE:     To switch the buffer flags to a int
        '               This function checks if the index of the mono buffer is
        '               correct
        '-----------------------------------------------------------------------------

        Dim temp As Integer

        If (i = 0) Then
            temp = 0
        End If

        If (i = 1) Then
            temp = 1
        End If

        If (i = 2) Then
            temp = 2
        End If

        DispInfo_MonoBuf = temp

    End Function
    ''' <summary>
    ''' Fingerprint reader. Every call returns 0 on success, otherwise an error code. DevHandle stays
    ''' 0 when no reader is attached.
    ''' </summary>
    Private Declare Function FIUStartup Lib "fiu" () As Integer
    Private Declare Function FIUShutdown Lib "fiu" () As Integer
    ''' <summary>
    ''' DevHandle is ByRef and is filled by the library. Nacit_odtlac passes 3 as nDevice and then
    ''' tests the handle rather than the return code.
    ''' </summary>
    Private Declare Function FIUAcquireDevice Lib "fiu" (ByRef DevHandle As Integer, ByVal nDevice As Integer, ByVal nReserved As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal sReserved As String) As Integer
    Private Declare Function FIUClearIndex Lib "fiu" (ByVal DevHandle As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function FIURegisterID Lib "fiu" (ByVal DevHandle As Integer, ByVal nIndex As Integer, ByVal nReserved As Integer, ByVal nCount As Integer) As Integer
    Private Declare Function FIUQuerySensor Lib "fiu" (ByVal DevHandle As Integer) As Integer
    Private Declare Function FIUCopyMono Lib "fiu" (ByVal DevHandle As Integer, ByVal nBuffer As Integer, ByVal nTarget As Integer) As Integer
    Private Declare Function FIUCompareTemplate Lib "fiu" (ByVal DevHandle As Integer, ByRef Score As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function FIUConvertMonoToTemplate Lib "fiu" (ByVal DevHandle As Integer, ByVal nIndex As Integer, ByVal nSource As Integer) As Integer
    ''' <summary>
    ''' sTemplate is ByVal String. The caller fills it with 576 Chr(0) characters first, so the
    ''' string already has that length when the library writes into it.
    ''' </summary>
    Private Declare Function FIUReadIndex Lib "fiu" (ByVal DevHandle As Integer, ByVal nIndex As Integer, ByVal sTemplate As String) As Integer
    ''' <summary>
    ''' Every exit path of Nacit_odtlac after FIUStartup ends here, so the library is shut down on
    ''' success and on failure alike. The shutdown status is only printed to the debug output.
    ''' </summary>
    Private Sub vypni()
        Dim tmp As Integer
        tmp = FIUShutdown
        Debug.Print(Hex(tmp))
    End Sub
    ''' <summary>
    ''' Returns True only when all steps succeed; s1 then holds the template read back from slot 55.
    ''' On any failure it returns False and leaves an explanation in Label1, which the callers show
    ''' in a message box. The return code of FIUStartup is only displayed and never checked.
    ''' </summary>
    Private Function Nacit_odtlac(ByRef s1 As String, ByRef Label1 As System.Windows.Forms.Label) As Boolean
        Dim i As Short
        Dim ret As Integer
        Dim tmp As Integer
        Dim DevHandle As Integer
        Dim C(3) As Integer
        Dim j As Short

        Dim x As Short

        Dim Score As Integer
        Dim ScoreBB As Integer
        Dim ILoop As Short

        ' PURPOSE:     Registers 3 fingerprints that will be later used for the session

        ' Call Startup

        ScoreBB = False
        Nacit_odtlac = False
        ret = FIUStartup()
        Label1.Text = "FIUStartup" & Hex(ret)
        Debug.Print("FIUStartup" & Hex(ret))

        ' Open and acquire device

        tmp = FIUAcquireDevice(DevHandle, 3, 0, vbNullString)
        Label1.Text = Hex(tmp)
        Debug.Print(tmp)

        Label1.Text = "dwhandle:=" & DevHandle
        Debug.Print("dwhandle:=" & DevHandle)

        ' Check with user
        If (DevHandle = 0) Then
            ' A zero handle means no reader was obtained, so enrolment stops here with the
            ' frmPerson_4 message and returns False.
            Label1.Text = frmPerson_4
            Call vypni()
            Exit Function
        End If

        ' Populate slot with templates

        For i = 0 To 2
            Label1.Text = frmPerson_5 & i
            ' DoEvents lets the label repaint before the blocking native calls that follow.
            Application.DoEvents()

            ' Clear slot

            Call FIUClearIndex(DevHandle, DispInfo_SpIndexBuf(i))


            ' x counts registration attempts for this slot. The loop repeats only while
            ' FIURegisterID returns &H80001; a return of 0 leaves the loop and moves on to the
            ' finger-removal wait.
            x = 0
            ret = &H80001
            ' If a finger is stuck on the sensor, wait and try
            ' again for up to a half a minute.
            Do While ret = &H80001
                ' while register

                ' Register finger

                ret = FIURegisterID(DevHandle, 61440 + i, 0, 1)

                ' Check if user properly placed his/her finger
                ' for registration. If not, stop the function
                ' This is not needed since after an error no message is shown
                ' However, the termination for the user is more user friendly

                If ((ret <> &H80001) And (ret <> 0)) Then
                    Label1.Text = "FIURegisterID i:=" & i & " ret:= " & Hex(ret)
                    Application.DoEvents()
                    Call vypni()
                    Exit Function
                End If

                ' Check if user properly placed his/her finger for
                ' registration. If not, stop the function
                ' This is not needed since after an error no message is displayed
                ' However, the termination for the user is more user friendly

                x = x + 1
                ' The attempt counter is checked after the increment, so four calls that all
                ' return &H80001 end with a timeout and the function returns False.
                If (x > 3) And (ret = &H80001) Then
                    Label1.Text = "Time out i:=" & i
                    Call vypni()
                    Exit Function
                End If
            Loop
            Label1.Text = "Odstranim odtlacok  i:=" & i
            ' ret is 0 on entry, because any other non-&H80001 value has already exited. The loop
            ' polls the sensor while it returns 0, so it ends on the first non-zero status.
            Do While ((ret <> &H80001) And (ret = 0))
                ' Wait for the user to remove his finger
                ret = FIUQuerySensor(DevHandle)
            Loop

            ' If need to show an image to the user during the
            ' remove finger process add that code above this
            ' comment

            If ((ret <> &H80001) And (ret <> 0)) Then
                ' This is not needed since after an error no message is displayed
                ' However, the termination for the user is more user friendly
                Label1.Text = "FIUQuerySensor i:=" & i & " ret:= " & ret
                Application.DoEvents()
                Call vypni()
                Exit Function
            End If
        Next i

        Label1.Text = "Kontrolujem odtlacky"
        Application.DoEvents()

        ' Cross-scoring: for each slot i, mono buffers j with j <> i are copied to target 1 and
        ' compared with template slot i. Both scores are added into C(i), so C(i) measures how
        ' well sample i agrees with the other two.
        For i = 0 To 2
            C(i) = 0
            For j = 0 To 2
                If (i <> j) Then

                    Score = FIUCopyMono(DevHandle, DispInfo_MonoBuf(j), 1)
                    If (Score <> 0) Then
                        Label1.Text = "FIUCopyMono k:=" & j & " ret:= " & Score
                        Call vypni()
                        Exit Function

                    End If
                    Score = FIUCompareTemplate(DevHandle, ScoreBB, DispInfo_SpIndexBuf(i))
                    If (Score <> 0) Then
                        Label1.Text = "FIUCompareTemplate k:=" & j & " ret:= " & Score
                        Call vypni()
                        Exit Function

                    End If

                    C(i) = C(i) + ScoreBB
                End If
            Next j
        Next i
        ' find best
        ILoop = 0
        ' Picks the slot with the highest total. The strict > keeps the lower index on ties: for C
        ' = {120, 150, 150}, ILoop ends as 1.
        j = C(0)
        Label1.Text = "Najdem maximum"
        For i = 1 To 2
            If C(i) > j Then
                ILoop = i
                j = C(i)
            End If
        Next
        ' The chosen sample is copied to target 1 again, because the comparison loop last left
        ' another buffer there. FIUConvertMonoToTemplate then reads source 1 into slot 55.
        Score = FIUCopyMono(DevHandle, DispInfo_MonoBuf(ILoop), 1)
        If (Score <> 0) Then
            Label1.Text = "FIUCopyMono  ret:= " & Score
            Call vypni()
            Exit Function
        End If

        ' Create a template with the image in the SESSION buffer.  Template

        Score = FIUConvertMonoToTemplate(DevHandle, 55, 1)
        If (Score <> 0) Then
            Label1.Text = "FIUConvertMonoToTemplate  ret:= " & Score
            Call vypni()
            Exit Function
        End If
        Debug.Print("dwscore" & C(ILoop))
        ' Loop 0 To 575 gives s1 a length of 576 characters before FIUReadIndex writes the
        ' template into it.
        s1 = ""
        For i = 0 To 575
            s1 = s1 & Chr(0)
        Next i
        Score = FIUReadIndex(DevHandle, 55, s1)
        If (Score <> 0) Then
            Label1.Text = "FIUReadindex  ret:= " & Score
            Call vypni()
            Exit Function
        End If
        Nacit_odtlac = True
        Call vypni()
        Exit Function
	End Function
	
    ''' <summary>
    ''' Frame3 and Label13 show progress while the blocking enrolment runs. On success the template
    ''' goes into odtl1_ and pouz1 is set; on failure the last status text in Label14 is shown as
    ''' the error.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Frame3.Visible = True
        Label13.Text = frmPerson_6
        System.Windows.Forms.Application.DoEvents()

        If Not Nacit_odtlac(odtl1_, Label14) Then
            msgbox1(Label14.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
        Else
            pouz1 = True
        End If
        Frame3.Visible = False
    End Sub
    ''' <summary>
    ''' Same flow as Command1_Click for the second fingerprint: the template goes into odtl2_ and
    ''' the flag set is pouz2.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Frame3.Visible = True
        Label13.Text = frmperson_7
        System.Windows.Forms.Application.DoEvents()
        If Not Nacit_odtlac(odtl2_, Label14) Then
            msgbox1(Label14.Text, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
        Else
            pouz2 = True
        End If
        Frame3.Visible = False
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Najdi_volne()
    End Sub
	
	''' <summary>
	''' A close by the user counts as cancel; the end of the dialog after OK has hidden the form
	''' does not. Cancel is written back unchanged, so closing is never blocked here.
	''' </summary>
	Private Sub frmPerson_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Me.Visible separates a user close from the close that follows cmdOK_Click, which hides
        ' the form first. For example, clicking the window's X on a visible form sets bCancel.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing And Me.Visible Then
            bCancel = True
        End If
        eventArgs.Cancel = Cancel
    End Sub
	
	Private Sub frmPerson_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		' A blank vacation field is shown as "0" each time the form is activated.
		If txtDov.Text = "" Then
			txtDov.Text = "0"
		End If
	End Sub
	
	Private Sub frmPerson_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	End Sub
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        bCancel = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fields are checked in tab order and the handler stops at the first failure, leaving focus on
    ''' that field. When codeperson_ is set, every check is skipped except the code check, and that
    ''' check runs only in databazaBIO mode.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim dta As DAO.Recordset
        If Not codeperson_ AndAlso Not Verify(txtName, 0) Then Exit Sub
        If Not databazaBIO Then

            ' Kind 1 checks the card code against the karty table. In databazaBIO mode, kind 5
            ' instead checks the fingerprint settings and does not look at txtCode itself.
            If Not codeperson_ AndAlso Not Verify(txtCode, 1) Then Exit Sub
        Else
            If Not Verify(txtCode, 5) Then Exit Sub

        End If
        If Not codeperson_ AndAlso Not Verify(txtBirth, 2) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(txtNastup, 3) Then Exit Sub
        ' Kind 4 has no Case branch in Verify, so these eight calls only trim the text and always
        ' succeed.
        If Not codeperson_ AndAlso Not Verify(txtDov, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text2, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text3, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text4, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text5, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text6, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text7, 4) Then Exit Sub
        If Not codeperson_ AndAlso Not Verify(Text8, 4) Then Exit Sub
        If Not codeperson_ And (Not databazaBIO And bCodeCheck) Then

            ' Duplicate-code check over active persons (State = 1). Single quotes are doubled so a
            ' quote inside the code cannot break the FindFirst criterion. A match shows the name
            ' from field 0 and keeps the dialog open.
            dta = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            dta.FindFirst("Kode = '" & Replace(txtCode.Text, "'", "''") & "'")
            If Not dta.NoMatch Then
                msgbox1(TEXT30 & Chr(13) & TEXT31 & Chr(13) & "Zamestnanec: " & dta.Fields(0).Value, MsgBoxStyle.Information, Text1.Text)
                txtCode.Focus()
                dta.Close()
                Exit Sub
            End If
            dta.Close()
        End If
        ' The department id is looked up from the combo's selected index in iOdds.
        iOdd = iOdds(cmbOdd.SelectedIndex)
        ' Hiding instead of closing keeps the controls readable by the caller. Because the form is
        ' no longer visible, FormClosing does not set bCancel.
        Me.Hide()

    End Sub
    Public Sub Napln_obmedzenia()
        Dim i As Short
        ' The schedule combo and the three day checkboxes are enabled only when lentouch or
        ' obmedznia is set.
        Cmb_obmedzenia.Enabled = lentouch Or obmedznia
        Chkpracdni.Enabled = lentouch Or obmedznia
        Chksobota.Enabled = lentouch Or obmedznia
        chknedela.Enabled = lentouch Or obmedznia
        ' The Or True makes the condition hold on every call, so the list is rebuilt from the
        ' database each time.
        If do_obmedzenie(0) = "" Or True Then
            do_obmedzenie(0) = frmPerson_1
            Dim dta As DAO.Recordset
            dta = datadb.OpenRecordset("SELECT * FROM Budiky")
            dta.MoveFirst()
            For i = 1 To 13
                ' Each of the first 13 Budiky rows becomes an entry numbered 1 to 13, showing its
                ' two time fields as hh:nn, for example "3  07:30 - 08:00". Entry 0 is the
                ' frmPerson_1 text.
                do_obmedzenie(i) = CStr(i) & "  " & VB6.Format(dta.Fields(0).Value, "hh:nn") & " - " & VB6.Format(dta.Fields(1).Value, "hh:nn")
                dta.MoveNext()
            Next
            dta.Close()
        End If
        Cmb_obmedzenia.Items.Clear()
        For i = 0 To 13
            Cmb_obmedzenia.Items.Add(do_obmedzenie(i))
        Next i

    End Sub
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim ShiftKey As Short = eventArgs.KeyData \ &H10000
        ' Enter (key code 13) moves focus along the chain txtName, txtCode, Text1, txtBirth,
        ' txtNastup.
        If KeyCode = 13 Then
            txtBirth.Focus()
        End If
        KeyCode = 0
    End Sub
    Private Sub txtBirth_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBirth.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim ShiftKey As Short = eventArgs.KeyData \ &H10000
        Dim date_temp As Date

        If KeyCode = 13 Then
            On Error GoTo zlydatum

            ' If CDate cannot parse the text, the error jumps to zlydatum and focus stays on
            ' txtBirth, so Enter only advances past a valid date.
            date_temp = CDate(txtBirth.Text)
            txtNastup.Focus()
        End If
zlydatum:
        KeyCode = 0
    End Sub
    Private Sub txtCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim ShiftKey As Short = eventArgs.KeyData \ &H10000
        ' Enter on txtCode is ignored until the code is at least 16 characters long.
        If Len(txtCode.Text) < 16 Then
            KeyCode = 0
            Exit Sub
        End If
        If KeyCode = 13 Then
            Text1.Focus()
        End If
        KeyCode = 0
    End Sub
    Private Sub txtKolonka_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtKolonka.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim ShiftKey As Short = eventArgs.KeyData \ &H10000
        Dim que As Short
        ' All txtKolonka boxes share this handler; GetIndex finds which one raised the event.
        ' Enter on index 5 jumps to cmbOdd, and on any other index moves to the next box.
        que = txtKolonka.GetIndex(eventSender)
        If KeyCode = 13 Then
            If que = 5 Then
                cmbOdd.Focus()
            Else
                txtKolonka(que + 1).Focus()
            End If
        End If
        KeyCode = 0
    End Sub
    Private Sub txtName_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.Enter
        ' Selecting the whole text on entry means typing replaces the old value. The other Enter
        ' handlers below do the same.
        txtName.SelectionStart = 0
        txtName.SelectionLength = Len(txtName.Text)
    End Sub
    Private Sub txtCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCode.Enter
        txtCode.SelectionStart = 0
        txtCode.SelectionLength = Len(txtCode.Text)
    End Sub
    Private Sub txtBirth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBirth.Enter
        txtBirth.SelectionStart = 0
        txtBirth.SelectionLength = Len(txtBirth.Text)
    End Sub
    Private Sub txtName_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim ShiftKey As Short = eventArgs.KeyData \ &H10000
        ' Enter on an empty name is ignored, so focus never leaves txtName while it is blank.
        If Len(txtName.Text) = 0 Then
            KeyCode = 0
            Exit Sub
        End If
        If KeyCode = 13 Then
            txtCode.Focus()
        End If
        KeyCode = 0
    End Sub
    Private Sub txtNastup_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNastup.Enter
        txtNastup.SelectionStart = 0
        txtNastup.SelectionLength = Len(txtNastup.Text)
    End Sub
    Private Sub txtDov_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDov.Enter
        txtDov.SelectionStart = 0
        txtDov.SelectionLength = Len(txtDov.Text)
    End Sub
    Private Sub txtKolonka_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtKolonka.Enter
        Dim Index As Short = txtKolonka.GetIndex(eventSender)
        txtKolonka(Index).SelectionStart = 0
        txtKolonka(Index).SelectionLength = Len(txtKolonka(Index).Text)
    End Sub
    ''' <summary>
    ''' Cb.Text is trimmed and written back before any check. index picks the check to run; kinds 2,
    ''' 3 and 4 have no Case branch and return True after the trim. On failure a message is shown
    ''' and the function returns False, the default of an unassigned Function result.
    ''' </summary>
    Private Function Verify(ByRef Cb As System.Windows.Forms.TextBox, ByRef index As Short) As Boolean
        Dim dta As DAO.Recordset
        Dim i, j As Short
        Dim pridaj As Byte
        Dim obsadene As String
        Cb.Text = Trim(Cb.Text)
        On Error GoTo Hata
        Select Case index
            Case 0 'TextBox1
                ' An empty name jumps to Hata, which shows TEXT25, focuses the box and returns
                ' False.
                If Len(Cb.Text) = 0 Then GoTo Hata
            Case 1 'TextBox2
                'neporovnavam dlzku
                On Error GoTo Hata2
                datadb2 = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\Softkey.sys", False, True, ";PWD =YOUR_PASSWORD")
                dta = datadb2.OpenRecordset("SELECT * FROM karty", DAO.RecordsetTypeEnum.dbOpenSnapshot)
                Do While Not dta.EOF

                    ' Comparisons ignore case. A match jumps to I01, which closes both recordsets
                    ' and falls through to Verify = True.
                    If UCase(Cb.Text) = UCase(zakoduj(dta.Fields(0).Value)) Then
                        GoTo I01
                    End If
                    If "0000072C9F040B01" = UCase(zakoduj(dta.Fields(0).Value)) Then
                        GoTo I01
                    End If
                    dta.MoveNext()
                Loop
                ' Reached only when no row matched: after closing, control falls into Hata2 and
                ' returns False.
                dta.Close()
                datadb2.Close()
Hata2:
                msgbox1(frmperson_8, MsgBoxStyle.ApplicationModal, "")
                Verify = False
                Exit Function
I01:
                dta.Close()
                datadb2.Close()

            Case 5 'TextBox6
                On Error GoTo Hata5
                ' pridaj counts the enrolled fingerprints (0, 1 or 2), and each checked Check1 box
                ' adds that count. For example, 6 boxes checked with both prints gives 12, which
                ' is over the limit of 10 and is rejected.
                pridaj = IIf(pouz1_, 1, 0) + IIf(pouz2_, 1, 0)
                j = 0
                For i = 0 To Check1.Count - 1
                    If Check1(i).CheckState = 1 Then
                        j = j + pridaj
                    End If
                Next i
                If j > 10 Then
                    msgbox1(frmperson_9, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
                    Verify = False
                    Exit Function
                End If
                For i = 0 To Check1.Count - 1
                    If Check1(i).CheckState = 1 Then
                        ' For each checked box, the number for each enrolled print must be
                        ' non-zero, and the two numbers must differ when both prints are used. A
                        ' non-numeric entry makes CShort throw and go to Hata5.
                        If pouz1_ AndAlso CShort(Text9(i).Text) = 0 Then
                            msgbox1(frmperson_10, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
                            Text9(i).Focus()
                            Verify = False
                            Exit Function
                        End If
                        If pouz2_ AndAlso CShort(Text10(i).Text) = 0 Then
                            msgbox1(frmperson_10, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
                            Text10(i).Focus()
                            Verify = False
                            Exit Function
                        End If
                        If pouz1_ AndAlso pouz2_ AndAlso (CShort(Text10(i).Text) = CShort(Text9(i).Text)) Then
                            msgbox1(frmperson_11, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
                            Text10(i).Focus()
                            Verify = False
                            Exit Function
                        End If

                    End If
                Next i
                ' pindex is limited to below 5000. When txtName is disabled, rows whose name
                ' equals the shown name are left out, with double quotes doubled in the SQL
                ' literal.
                dta = datadb.OpenRecordset( _
                "select Odtl1,PouzOdtl1,PoisOdtl1,Odtl2,PouzOdtl2,PoisOdtl2,name from " & " persons where pindex<5000 " & _
                IIf(txtName.Enabled, "", " and name<>""" & Replace(txtName.Text, """", """""") & """ "))


                Do While Not dta.EOF
                    If dta.Fields(1).Value Then
                        ' PoisOdtl1 holds 5-character records: a 2-digit box index followed by a
                        ' 3-digit number. For "03123" followed by "07045", the first pass compares
                        ' 123 with Text9(3), and Mid(, 6) leaves "07045" for the next pass.
                        obsadene = IIf(IsDBNull(dta.Fields(2).Value), "", dta.Fields(2).Value)
                        Do While Len(obsadene) > 0
                            pridaj = CByte(Strings.Left(obsadene, 2))
                            j = CShort(Mid(obsadene, 3, 3))
                            ' The stored entry is compared with Text9 at the stored index whether
                            ' or not that box is checked. A clash names the number, the index and
                            ' the other person, then fails.
                            If pouz1_ AndAlso CShort(Text9(pridaj).Text) = j Then
                                msgbox1(frmperson_12 & Mid(obsadene, 3, 3) & frmperson_13 & Strings.Left(obsadene, 2) & frmperson_14 & dta.Fields(6).Value, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
                                Verify = False
                                dta.Close()
                                Exit Function
                            End If
                            obsadene = Mid(obsadene, 6)
                        Loop
                    End If
                    ' PouzOdtl2 and PoisOdtl2 are checked in the same way against Text10 when
                    ' pouz2_ is set.
                    If dta.Fields(4).Value Then
                        obsadene = IIf(IsDBNull(dta.Fields(5).Value), "", dta.Fields(5).Value)
                        Do While Len(obsadene) > 0
                            pridaj = CByte(Strings.Left(obsadene, 2))
                            j = CShort(Mid(obsadene, 3, 3))
                            If pouz2_ AndAlso CShort(Text10(pridaj).Text) = j Then
                                msgbox1(frmperson_12 & Mid(obsadene, 3, 3) & frmperson_13 & Strings.Left(obsadene, 2) & frmperson_14 & dta.Fields(6).Value, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "")
                                Verify = False
                                dta.Close()
                                Exit Function
                            End If
                            obsadene = Mid(obsadene, 6)
                        Loop
                    End If
                    dta.MoveNext()
                Loop
                dta.Close()
        End Select
        Verify = True
        Exit Function
Hata:
        msgbox1(TEXT25, MsgBoxStyle.Exclamation, TEXT23)
        Cb.Focus()
        Exit Function
Hata5:
        msgbox1(TEXT25, MsgBoxStyle.Exclamation, TEXT23)
        ' The guard keeps i in range: i equals Check1.Count if the error came after a loop over
        ' Check1 had finished.
        If i < Check1.Count Then Text9(i).Focus()
        Exit Function
    End Function
    ''' <summary>
    ''' Late-bound version of the select-all pattern used by the Enter handlers, for any control
    ''' with SelStart, SelLength and text members.
    ''' </summary>
    Private Sub SelComboBox(ByRef Box As Object)
        Box.SelStart = 0
        Box.SelLength = Len(Box.text)
    End Sub
End Class
