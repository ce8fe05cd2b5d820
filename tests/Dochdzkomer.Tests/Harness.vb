Imports System.Collections.Concurrent
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Dochádzkomer

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own code as the program runs it: on one UI thread, with Slovak regional
''' settings, behind the licence check, and answers its message boxes and dialogs.
''' </summary>
Friend Module Harness
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private answerTimer As System.Windows.Forms.Timer

    ''' <summary>Texts of the message boxes shown so far (caption, then text).</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answer given to the next message boxes; OK when empty.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>What to do with a modal form of the program when it is shown (by type name).</summary>
    Public ReadOnly DialogHandlers As New Dictionary(Of String, Action(Of Form))(StringComparer.OrdinalIgnoreCase)

    Public ReadOnly Property ProgramDir As String
        Get
            Return Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
        End Get
    End Property

    ''' <summary>Runs the action on the UI thread and waits for it; its exception fails the test.</summary>
    Public Sub Run(action As Action)
        If uiThread Is Nothing Then
            ' Mono's file dialog stops on a message box of its own when the desktop folder is missing.
            Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            uiThread = New Thread(AddressOf RunUiThread)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim(False)
        work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(90)) Then
            Dim open = Application.OpenForms.Cast(Of Form)().ToList()
            ' Close what hangs, so that the UI thread is free for the next test.
            For Each x In open.Where(Function(o) o.Modal)
                x.BeginInvoke(Sub() x.DialogResult = DialogResult.Cancel)
            Next
            done.Wait(TimeSpan.FromSeconds(20))
            Throw New TimeoutException("the program's code did not return; open: " & String.Join(", ", open.Select(Function(x) x.GetType().Name & If(x.Modal, "(modal)", ""))) & "; messages: " & String.Join(" | ", Messages))
        End If
        If failure IsNot Nothing Then Throw New Exception(failure.ToString() & vbLf & "messages: " & String.Join(" | ", Messages), failure)
    End Sub

    Private Sub RunUiThread()
        Dim sk As New CultureInfo("sk-SK")
        Thread.CurrentThread.CurrentCulture = sk
        Thread.CurrentThread.CurrentUICulture = sk
        TakeStartState()
        answerTimer = New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler answerTimer.Tick, AddressOf AnswerDialogs
        answerTimer.Start()
        For Each job As Action In work.GetConsumingEnumerable()
            job()
        Next
    End Sub

    ''' <summary>Ticks inside every modal loop: answers the message box or modal form on top.</summary>
    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            Dim name = f.GetType().Name
            If name = "MessageBoxForm" Then
                Dim t = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(f.Text & ": " & CStr(t?.GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf DialogHandlers.ContainsKey(name) Then
                Dim handler = DialogHandlers(name)
                DialogHandlers.Remove(name)
                handler(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets up what frmMain_Load sets before and at the licence check (defaults, the work folder,
    ''' the licensed counts), loads the Slovak texts with the program's own nastavjak, and returns
    ''' the main window (not shown, so its Load with the real licence check does not run).
    ''' </summary>
    Public Function BehindLicence(Optional users As Short = 5, Optional employees As Short = 100) As frmMain
        Messages.Clear()
        Answers.Clear()
        ' Each test starts as a new start of the program: its variables as at the start, and a new
        ' main window, terminal link and other windows.
        For Each s In startState
            s.Item1.SetValue(Nothing, If(TypeOf s.Item2 Is Array, DirectCast(s.Item2, Array).Clone(), s.Item2))
        Next
        Dim forms As Object = Global.Dochádzkomer.My.MyProject.Forms
        For Each p In forms.GetType().GetProperties().Where(Function(x) GetType(Form).IsAssignableFrom(x.PropertyType) AndAlso x.CanWrite)
            p.SetValue(forms, Nothing)
        Next
        Dim f = Global.Dochádzkomer.My.MyProject.Forms.frmMain
        TempPath = Path.Combine(Path.GetTempPath(), "TMPDOCH1") & "\"
        Directory.CreateDirectory(TempPath)
        maxpouz = 50
        ReDim frmheslomena(maxpouz) : ReDim frmheslohesla(maxpouz) : ReDim frmheslozmeny(maxpouz)
        ReDim frmheslospatny(maxpouz) : ReDim frmhesloodd(maxpouz) : ReDim frmheslodopln(maxpouz)
        ReDim frmhesloakt(maxpouz)
        frmhesloktory = -1
        For i = 0 To 101
            zaznamy0(i) = New module_denny_prac_cas_nova.Tzaznam
            zaznamy1(i) = New module_denny_prac_cas_nova.Tzaznam
        Next
        For i = 0 To 200
            module_denny_prac_cas_nova.zaznamyP(i) = New module_denny_prac_cas_nova.Tzaznam
        Next
        For i = 1 To 7
            ViewCell(i) = True
        Next
        pocet_uzivatelov = users
        heslo_hard = "TESTKEY".PadRight(16)
        pocet_pindex = employees
        SetField(f, "vertia", True)
        CallPrivate(f, "nastavjak", ProgramDir & "\SK2.lng")
        Return f
    End Function

    Private ReadOnly startState As New List(Of Tuple(Of FieldInfo, Object))

    ''' <summary>Keeps the program's variables (the modules' and classes' shared fields) as they are at its start.</summary>
    Private Sub TakeStartState()
        For Each t In GetType(frmMain).Assembly.GetTypes().Where(Function(x) Not x.ContainsGenericParameters)
            For Each fi In t.GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                If fi.IsLiteral OrElse fi.IsInitOnly Then Continue For
                Dim v = fi.GetValue(Nothing)
                startState.Add(Tuple.Create(fi, If(TypeOf v Is Array, DirectCast(v, Array).Clone(), v)))
            Next
        Next
    End Sub

    ''' <summary>Calls a Private member of the program's code, as its own callers inside the class do.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Dim t = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType())
        Dim m = t.GetMethod(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.IgnoreCase)
        Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function

    ''' <summary>Sets a Private field of the program's code, as its own code inside the class does.</summary>
    Public Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).SetValue(target, value)
    End Sub

    ''' <summary>Rows of a query on the open database, fields joined by ";".</summary>
    Public Function Rows(sql As String) As List(Of String)
        Dim r As New List(Of String)
        Dim rs = datadb.OpenRecordset(sql)
        Do While Not rs.EOF
            Dim s As New List(Of String)
            For i = 0 To rs.Fields.Count - 1
                s.Add(CStr(If(IsDBNull(rs.Fields(i).Value), "", rs.Fields(i).Value)))
            Next
            r.Add(String.Join(";", s))
            rs.MoveNext()
        Loop
        rs.Close()
        Return r
    End Function

    ''' <summary>Answers the next InputBox (a plain Form) with this text.</summary>
    Public Sub AnswerInputBox(text As String)
        DialogHandlers("Form") = Sub(f)
                                     f.Controls.OfType(Of TextBox)().First().Text = text
                                     f.DialogResult = DialogResult.OK
                                 End Sub
    End Sub

    ''' <summary>Answers the next file dialog of the program with this path.</summary>
    Public Sub AnswerFileDialog(dialog As FileDialog, path As String)
        DialogHandlers("DialogForm") = Sub(f)
                                               Dim all As New List(Of Control)
                                               Dim walk As Action(Of Control) = Sub(c)
                                                                                    all.Add(c)
                                                                                    For Each ch As Control In c.Controls
                                                                                        walk(ch)
                                                                                    Next
                                                                                End Sub
                                               walk(f)
                                               Dim name = all.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                               name.Text = path
                                               all.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                                           End Sub
    End Sub

    ''' <summary>
    ''' Behind the licence check, makes a new attendance database through Súbor → Nový (the
    ''' program's own mnuNew_Click and NewDatabase) in a fresh folder; returns the main window.
    ''' </summary>
    Public Function NewDatabaseFile(Optional name As String = "skuska.tin") As frmMain
        Dim f = BehindLicence()
        If FileName <> "" Then
            Answers.Enqueue(DialogResult.No)
            f.mnuClose_Click(f.mnuclose, EventArgs.Empty)
            Answers.Clear()
        End If
        AnswerFileDialog(f.dlgCommonDialog1, Path.Combine(NewFolder(), name))
        f.mnuNew_Click(f.mnuNew, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>A new empty folder for a test's files.</summary>
    Public Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "doch-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
