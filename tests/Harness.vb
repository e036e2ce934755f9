Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports Npgsql

''' <summary>
''' Runs the real main form on a UI thread against the test database (mate_test) and answers its
''' modal dialogs (message boxes, file dialogs, the program's own dialogs) from a queue.
''' </summary>
Public Module Harness

    ''' <summary>
    ''' Root goes four folders up from the output folder (Bin) to reach the folder that holds src
    ''' and example, which Prepare reads from.
    ''' </summary>
    Public ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Root As String = Path.GetFullPath(Path.Combine(Bin, "..", "..", "..", ".."))
    ''' <summary>
    ''' Prepare rewrites the shipped settings and screen definition so that every /tmp/MT0591 path
    ''' points here, and it rebuilds this folder for each test.
    ''' </summary>
    Public Const Work As String = "/tmp/MT0591_test"
    ''' <summary>
    ''' Pooling=false turns off connection pooling, so each Sql call opens and fully closes its own
    ''' connection.
    ''' </summary>
    Public Const Connection As String = "Host=127.0.0.1;Port=54391;Username=mate;Password=mate;Database=mate_test;Pooling=false"
    ''' <summary>
    ''' The example screen definition is read and written with this encoding so that its non-ASCII
    ''' text survives the path replacement in Prepare.
    ''' </summary>
    Public ReadOnly SJIS As Encoding = Encoding.GetEncoding("Shift_JIS")

    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public Messages As New List(Of String)
    ''' <summary>
    ''' Each entry pairs a test for a modal form with the action that answers it. AnswerDialogs only
    ''' ever tries the head of the list, so answers must be queued in the order the dialogs will
    ''' appear. The list is shared between the test thread (Queue) and the UI thread, which is why
    ''' it is locked.
    ''' </summary>
    Private ReadOnly mAnswers As New List(Of Tuple(Of Func(Of Form, Boolean), Action(Of Form)))

    Public ReadOnly Property DefFile As String
        Get
            ' The program reads its screen definition from this file beside the binary. Prepare
            ' overwrites it from the example with Work's paths, and the start test deletes it.
            Return Path.Combine(Bin, "INI", "MT0591_売上CSV取込.xml")
        End Get
    End Property

    Public ReadOnly Property ReadFile As String
        Get
            ' This is the file the rewritten definition names for F10 to load. Prepare writes the
            ' test CSV here.
            Return Work & "/READ_FILE/URIAGE.CSV"
        End Get
    End Property

    ''' <summary>Fresh tables with the example masters (unless keepDb), settings, screen definition,
    ''' work folders and import file.</summary>
    Public Sub Prepare(Optional ByVal csv As String = Nothing, Optional ByVal keepDb As Boolean = False)
        ' keepDb lets a second Prepare in the same test keep the rows a previous run registered.
        If Not keepDb Then
            Dim schema As String = File.ReadAllText(Path.Combine(Root, "src", "DB", "schema.sql"))
            ' The tables are emptied first. The msgmf rows are then reinserted by running
            ' schema.sql only from its first "INSERT INTO msgmf" onward, so the statements before
            ' it are not run again.
            Sql("TRUNCATE msgmf, systm, tenpomf, regmf, bumonmf, tantomf, siiremf, makermf, classmf, hinbanmf, snamemf, mixmt, kmf, taxmf, syohnmf, urtzm, urtzt")
            Sql(schema.Substring(schema.IndexOf("INSERT INTO msgmf")))
            Sql(File.ReadAllText(Path.Combine(Root, "example", "masters.sql")))
        End If
        ' The settings are copied from src with plain text replacements: the database becomes
        ' mate_test and every /tmp/MT0591 prefix becomes Work.
        Dim settings As String = File.ReadAllText(Path.Combine(Root, "src", "INI", "初期設定.xml")).Replace("Database=mate;", "Database=mate_test;").Replace("/tmp/MT0591", Work)
        File.WriteAllText(Path.Combine(Bin, "INI", "初期設定.xml"), settings)
        ' The replacement includes the trailing slash, so only path prefixes in the definition
        ' change.
        File.WriteAllText(DefFile, File.ReadAllText(Path.Combine(Root, "example", "MT0591_売上CSV取込.xml"), SJIS).Replace("/tmp/MT0591/", Work & "/"), SJIS)
        ' Work and LOG are removed so no backup, NG or log file from an earlier test is left. The
        ' automatic-run test then reads the newest LOG file.
        If Directory.Exists(Work) Then Directory.Delete(Work, True)
        If Directory.Exists(Path.Combine(Bin, "LOG")) Then Directory.Delete(Path.Combine(Bin, "LOG"), True)
        For Each d As String In {"READ_FILE", "READ_OK_FILE", "READ_NG_FILE", "OUT"}
            Directory.CreateDirectory(Work & "/" & d)
        Next
        If csv IsNot Nothing Then File.WriteAllText(ReadFile, csv)
        ' All tests share one process and the program's module state, so what a previous RunMain
        ' left behind must be reset here.
        ResetGlobals()
    End Sub

    ''' <summary>The program's shared objects as a new start finds them.</summary>
    Private Sub ResetGlobals()
        ' Public static fields whose type is a class with a parameterless constructor are replaced
        ' by a new instance, but only when that type is DataTable, NpgsqlConnection or comes from
        ' the clsCommDB assembly. Constants, arrays, value types and String (which has no
        ' parameterless constructor) are skipped; the lines below reset some of them by hand.
        For Each fld As FieldInfo In GetType(ModMT0591_Main).GetFields(BindingFlags.Public Or BindingFlags.Static)
            Dim t As Type = fld.FieldType
            If fld.IsLiteral OrElse t.IsArray OrElse Not t.IsClass OrElse t.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            If t Is GetType(DataTable) OrElse t Is GetType(NpgsqlConnection) OrElse t.Assembly Is GetType(clsCommDB.mclsCommDB).Assembly Then
                fld.SetValue(Nothing, Activator.CreateInstance(t))
            End If
        Next
        ' Streams left open by an earlier run are closed so the files can be deleted and opened
        ' again.
        For Each fs As FileStream In {Fs_READ, Fs_OK, Fs_NG}
            If fs IsNot Nothing Then fs.Close()
        Next
        gblnRead_File_Lock = False : gblnOK_File_Lock = False : gblnNG_File_Lock = False
        gintBack_SDATE = 0 : gintBack_TENPO = 0 : gintBack_REGNO = 0 : gintBack_KUBN = 0 : gintBack_DENP = 0
        gblnAutoRun = False
        ' A fresh array with indices 0 to 5.
        gudtCommandData = New udtCommandData(5) {}
        Messages.Clear()
        mAnswers.Clear()
    End Sub

    ''' <summary>
    ''' The values bind in order as parameters p0, p1 and so on. The result is loaded into a
    ''' DataTable, and the connection is closed before returning.
    ''' </summary>
    Public Function Sql(ByVal query As String, ByVal ParamArray values() As Object) As DataTable
        Using cnn As New NpgsqlConnection(Connection)
            cnn.Open()
            Using cmd As New NpgsqlCommand(query, cnn)
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, values(i))
                Next
                Dim dt As New DataTable
                dt.Load(cmd.ExecuteReader())
                Return dt
            End Using
        End Using
    End Function

    ''' <summary>Shows mFrmMT0591 (Load, Shown), runs the steps on its thread, then closes it.</summary>
    Public Sub RunMain(ByVal steps As Action(Of mFrmMT0591))
        ' err carries an exception from the UI thread back to this thread, which rethrows it after
        ' Join.
        Dim err As Exception = Nothing
        Dim th As New Thread(
            Sub()
                Try
                    ' A Windows Forms timer ticks on the thread that created it. Its messages are
                    ' pumped by Application.Run and by every modal loop on that thread, so
                    ' AnswerDialogs keeps running while a dialog blocks the steps.
                    Dim tmr As New System.Windows.Forms.Timer With {.Interval = 150}
                    AddHandler tmr.Tick, AddressOf AnswerDialogs
                    tmr.Start()
                    Dim frm As New mFrmMT0591()
                    ' The steps are posted with BeginInvoke from Shown, so they run only after
                    ' Load and Shown have finished. The form is then closed, which ends
                    ' Application.Run, even when the steps threw. Close is skipped if the steps
                    ' already disposed the form, as F1 does.
                    AddHandler frm.Shown, Sub() frm.BeginInvoke(New MethodInvoker(
                        Sub()
                            Try
                                steps(frm)
                            Catch ex As Exception
                                err = ex
                            End Try
                            If Not frm.IsDisposed Then frm.Close()
                        End Sub))
                    Application.Run(frm)
                    tmr.Stop()
                Catch ex As Exception
                    err = ex
                End Try
            End Sub)
        ' Windows Forms and the common file dialogs need a single-threaded apartment.
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        ' If a dialog is never answered, the thread blocks; after 180 seconds the test fails with
        ' this timeout.
        If Not th.Join(180000) Then Throw New TimeoutException("UI did not finish")
        ' A failed assertion inside the steps surfaces here, with the original exception as
        ' InnerException.
        If err IsNot Nothing Then Throw New Exception("UI: " & err.Message, err)
    End Sub

    ''' <summary>A key on a form as the keyboard gives it (Shift first for the second layer).</summary>
    Public Sub Press(ByVal frm As Form, ByVal key As Keys, Optional ByVal shift As Boolean = False)
        ' OnKeyDown and OnKeyUp are called through reflection, so the form's key handlers run
        ' without focus or real input. With shift the order is: ShiftKey down, then the key
        ' combined with Shift, then ShiftKey up. For example, Press(f, Keys.F5, True) sends
        ' ShiftKey|Shift, then F5|Shift, then ShiftKey.
        Dim onDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim onUp As MethodInfo = GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic)
        If shift Then onDown.Invoke(frm, {New KeyEventArgs(Keys.ShiftKey Or Keys.Shift)})
        onDown.Invoke(frm, {New KeyEventArgs(key Or If(shift, Keys.Shift, Keys.None))})
        If shift Then onUp.Invoke(frm, {New KeyEventArgs(Keys.ShiftKey)})
    End Sub

    ''' <summary>Queues an answer for the next open form of type T.</summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T))
        ' The match tests the runtime type, so a form derived from T also matches.
        Queue(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T)))
    End Sub

    ''' <summary>Queues the button of the next message box (unqueued ones get their first button).</summary>
    Public Sub AnswerMsgBox(ByVal result As DialogResult)
        ' The message box form is not a public type, so it is recognised by its type name and read
        ' through its fields.
        Queue(Function(f) f.GetType().Name = "MessageBoxForm", Sub(f) ClickMsgBox(f, result))
    End Sub

    ''' <summary>Queues a file name for the next open or save dialog.</summary>
    Public Sub AnswerFile(ByVal strFile As String)
        ' A file dialog's form is recognised by an "owner" field holding a FileDialog. The path is
        ' typed into its file name box and the open/save button is clicked, as a user would.
        Queue(Function(f) TypeOf Member(f, "owner") Is FileDialog,
              Sub(f)
                  Dim dlg As Object = Member(f, "owner")
                  CType(Member(dlg, "fileNameComboBox"), ComboBox).Text = strFile
                  CType(Member(dlg, "openSaveButton"), Button).PerformClick()
              End Sub)
    End Sub

    Private Sub Queue(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        SyncLock mAnswers
            mAnswers.Add(Tuple.Create(match, act))
        End SyncLock
    End Sub

    ''' <summary>
    ''' The search walks up the base types because GetField does not return private fields declared
    ''' in a base class. It returns Nothing when no type has the field, so the TypeOf test in
    ''' AnswerFile is simply False for other forms.
    ''' </summary>
    Public Function Member(ByVal obj As Object, ByVal name As String) As Object
        Dim t As Type = obj.GetType()
        Do While t IsNot Nothing
            Dim fld As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fld IsNot Nothing Then Return fld.GetValue(obj)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    ''' <summary>Calls a private method of an object.</summary>
    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Only non-public instance methods visible on the runtime type are found. An unknown name
        ' makes GetMethod return Nothing, and Invoke then throws.
        Return obj.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(obj, args)
    End Function

    Private Sub ClickMsgBox(ByVal f As Form, ByVal result As DialogResult)
        ' The text is recorded whether or not an answer was queued, so tests can assert on every
        ' message shown.
        Messages.Add(CStr(Member(f, "msgbox_text")))
        Dim buttons() As Button = CType(Member(f, "buttons"), Button())
        Dim btn As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.DialogResult = result)
        ' If no button carries the wanted result, the first button is clicked. AnswerDialogs
        ' passes None for boxes with no queued answer, which normally lands here.
        If btn Is Nothing Then btn = buttons(0)
        btn.PerformClick()
    End Sub

    ''' <summary>
    ''' These are forms already answered. Because each action is posted and runs later, a following
    ''' tick could otherwise answer the same form twice. The set is only used on the UI thread, so
    ''' it has no lock.
    ''' </summary>
    Private ReadOnly mHandled As New HashSet(Of Form)

    ''' <summary>Each modal form is answered once, later on its own thread, so nested dialogs are answered too.</summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        ' Closed dialogs are no longer visible, so they leave the set here.
        mHandled.RemoveWhere(Function(x) Not x.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse mHandled.Contains(f) Then Continue For
            Dim act As Action(Of Form) = Nothing
            SyncLock mAnswers
                ' Only the head of the queue is compared. If it does not match this form, nothing
                ' is taken: the form waits, unless it is a message box, which gets the default
                ' below.
                If mAnswers.Count > 0 AndAlso mAnswers(0).Item1(f) Then
                    act = mAnswers(0).Item2
                    mAnswers.RemoveAt(0)
                End If
            End SyncLock
            If act Is Nothing AndAlso f.GetType().Name = "MessageBoxForm" Then act = Sub(x) ClickMsgBox(x, DialogResult.None)
            If act Is Nothing Then Continue For
            mHandled.Add(f)
            ' The loop variable is copied so the posted closure answers this form.
            Dim frm As Form = f
            f.BeginInvoke(New MethodInvoker(Sub() act(frm)))
        Next
    End Sub

End Module
