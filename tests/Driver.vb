Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Npgsql
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms on one UI thread as a user would: clicks, and the answers to the
''' message boxes and dialogs that open meanwhile.
''' </summary>
Public Module Driver

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Scopes As New Stack(Of Object)
    Private ReadOnly MessageText As FieldInfo =
        GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)

    Sub New()
        Dim ui As New Thread(Sub()
                                 For Each item As Action In Work.GetConsumingEnumerable()
                                     item()
                                 Next
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
    End Sub

    ''' <summary>
    ''' Runs a test on the UI thread, from a fresh test database and no open window.
    ''' </summary>
    Public Sub OnUi(test As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                 f.Dispose()
                             Next
                             Pg.Recreate(Pg.TestDb)
                             test()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                         done.Set()
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("the UI thread is stuck")
        End Using
        failure?.Throw()
    End Sub

    ''' <summary>
    ''' An answer that does work on the next visible form of type T once ready says so.
    ''' </summary>
    Public Class FormStep
        Public Ready As Func(Of Form, Boolean)
        Public Act As Action(Of Form)
    End Class

    Public Function OnForm(Of T As Form)(ready As Func(Of T, Boolean), act As Action(Of T)) As FormStep
        Return New FormStep With {.Ready = Function(f) TypeOf f Is T AndAlso ready(CType(f, T)),
                                .Act = Sub(f) act(CType(f, T))}
    End Function

    Public Function Click(button As Button, ParamArray answers As Object()) As List(Of String)
        Return Answering(Sub() button.PerformClick(), answers)
    End Function

    ''' <summary>
    ''' Does the work; the answers go in turn to what it opens: a DialogResult to a message box,
    ''' a String (the file name typed) or DialogResult.Cancel to a file dialog, an OnForm to its
    ''' form. Further message boxes get OK. Returns the texts of all the message boxes.
    ''' </summary>
    Public Function Answering(work As Action, ParamArray answers As Object()) As List(Of String)
        Dim messages As New List(Of String)
        Dim pending As New Queue(Of Object)(answers)
        Dim handled As New HashSet(Of Form)
        Dim scope As New Object
        Scopes.Push(scope)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 20}
            AddHandler timer.Tick, Sub()
                                       If Scopes.Peek() Is scope Then Answer(pending, handled, messages)
                                   End Sub
            timer.Start()
            Try
                work()
                Application.DoEvents()
            Finally
                Scopes.Pop()
            End Try
        End Using
        Assert.True(pending.Count = 0, "unused answers; messages: " & String.Join(" | ", messages))
        Return messages
    End Function

    Private Sub Answer(pending As Queue(Of Object), handled As HashSet(Of Form), messages As List(Of String))
        Dim forms As List(Of Form) = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Not handled.Contains(f)).Reverse().ToList()
        Dim nextAnswer As Object = If(pending.Count > 0, pending.Peek(), Nothing)
        For Each f As Form In forms
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    handled.Add(f)
                    messages.Add(CStr(MessageText.GetValue(f)))
                    f.DialogResult = If(TypeOf nextAnswer Is DialogResult, CType(pending.Dequeue(), DialogResult), DialogResult.OK)
                    Return
                Case "DialogForm"
                    handled.Add(f)
                    Dim dialog As Object = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                    If TypeOf nextAnswer Is String Then
                        pending.Dequeue()
                        Dim fields As Func(Of String, Object) = Function(name) GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
                        CType(fields("fileNameComboBox"), ComboBox).Text = CStr(nextAnswer)
                        CType(fields("openSaveButton"), Button).PerformClick()
                    Else
                        If TypeOf nextAnswer Is DialogResult Then pending.Dequeue()
                        f.DialogResult = DialogResult.Cancel
                    End If
                    Return
            End Select
            Dim formStep As FormStep = TryCast(nextAnswer, FormStep)
            If formStep IsNot Nothing AndAlso formStep.Ready(f) Then
                handled.Add(f)
                pending.Dequeue()
                f.BeginInvoke(Sub() formStep.Act(f))
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' A new empty folder for the files a test makes.
    ''' </summary>
    Public Function NewFolder() As String
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "telnotor-" & Guid.NewGuid().ToString("N"))).FullName
    End Function

    Public Function Find(Of T As Control)(form As Control, name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Public Function Shown(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Single(Function(f) f.Visible)
    End Function

    ''' <summary>
    ''' Raises a control's own event, as the user's mouse would (DropDown, say).
    ''' </summary>
    Public Sub Raise(control As Control, eventName As String)
        control.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Presses and lets go a key whose character code is its key code (Space, say) on a control,
    ''' through the control's own message handling, as the keyboard does.
    ''' </summary>
    Public Sub Press(control As Control, key As Keys)
        Dim handle As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each message As Integer In {&H100, &H102, &H101} ' WM_KEYDOWN, WM_CHAR, WM_KEYUP
            handle.Invoke(control, {System.Windows.Forms.Message.Create(control.Handle, message, New IntPtr(key), IntPtr.Zero)})
        Next
    End Sub

    ''' <summary>
    ''' Logs in to the test database through the main form, and returns the menu it opens.
    ''' </summary>
    Public Function LogIn() As F050_Menu
        Dim main As F000_LogIn = TelnoTor.My.MyProject.Forms.F000_LogIn
        main.Show()
        main.txtComputer.Text = Pg.Host
        main.txtPort.Text = Pg.Port
        main.txtUser.Text = Pg.User
        main.txtPW.Text = Pg.Password
        Raise(main.cbxDb, "DropDown")
        main.cbxDb.SelectedItem = Pg.TestDb
        Assert.Empty(Click(main.btnLogIn))
        Return Shown(Of F050_Menu)()
    End Function

End Module

''' <summary>
''' The PostgreSQL of this machine, named by TELNOTOR_TEST_HOST, _PORT, _USER and _PASSWORD (by default localhost:5432, postgres, postgres).
''' </summary>
Public Module Pg

    Public ReadOnly Host As String = If(Environment.GetEnvironmentVariable("TELNOTOR_TEST_HOST"), "localhost")
    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("TELNOTOR_TEST_PORT"), "5432")
    Public ReadOnly User As String = If(Environment.GetEnvironmentVariable("TELNOTOR_TEST_USER"), "postgres")
    Public ReadOnly Password As String = If(Environment.GetEnvironmentVariable("TELNOTOR_TEST_PASSWORD"), "postgres")
    Public Const TestDb As String = "telnotor_test"

    Public Function Connect(db As String) As NpgsqlConnection
        Dim cn As New NpgsqlConnection($"Host={Host};Port={Port};Username={User};Password={Password};Database={db};Pooling=false")
        cn.Open()
        Return cn
    End Function

    Public Sub Recreate(db As String)
        NpgsqlConnection.ClearAllPools()
        Using cn As NpgsqlConnection = Connect("postgres")
            For Each sql As String In {$"DROP DATABASE IF EXISTS {db} WITH (FORCE)", $"CREATE DATABASE {db}"}
                Using cmd As New NpgsqlCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Makes the test database refuse new connections, as a server out of reach does, or take them again.
    ''' </summary>
    Public Sub AllowConnections(allow As Boolean)
        Using cn As NpgsqlConnection = Connect("postgres"), cmd As New NpgsqlCommand($"ALTER DATABASE {TestDb} ALLOW_CONNECTIONS {allow}", cn)
            cmd.ExecuteNonQuery()
        End Using
        NpgsqlConnection.ClearAllPools()
    End Sub

    ''' <summary>
    ''' Runs SQL on a database and returns its rows, each as its values' text joined by "|".
    ''' </summary>
    Public Function Rows(sql As String, Optional db As String = TestDb) As List(Of String)
        Dim result As New List(Of String)
        Using cn As NpgsqlConnection = Connect(db), cmd As New NpgsqlCommand(sql, cn), rd As NpgsqlDataReader = cmd.ExecuteReader()
            While rd.Read()
                Dim values(rd.FieldCount - 1) As Object
                rd.GetValues(values)
                result.Add(String.Join("|", values.Select(Function(v) If(TypeOf v Is DBNull, "NULL", Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))))
            End While
        End Using
        Return result
    End Function

End Module
