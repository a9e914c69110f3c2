Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test's body on one UI thread, where the program's default form instances live, and
''' answers the modal windows the program opens: message boxes are read and answered Yes/OK, other
''' modal forms go to the handlers queued with OnDialog, in order.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Private Started As Boolean
    Private WithEvents Watch As System.Windows.Forms.Timer
    Private ReadOnly Handled As New HashSet(Of Form)
    Private ReadOnly Seen As New List(Of Form)
    Private ReadOnly Waiting As New Dictionary(Of Form, DateTime)
    Private ReadOnly Answers As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private HandlerFailure As Exception
    Private UiFailure As Exception
    ''' <summary>Texts of the message boxes shown since Begin.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Modal forms that no handler was queued for; they were closed.</summary>
    Public ReadOnly Unexpected As New List(Of String)

    ''' <summary>The program's default form instances (My.Forms), as its own code reaches them.</summary>
    Friend ReadOnly Property App As Global.seltavel.My.MyProject.MyForms
        Get
            Return Global.seltavel.My.MyProject.Forms
        End Get
    End Property

    Public Sub Run(ByVal body As Action)
        If UiThread Is Nothing Then
            ' The tests' own database, set in their my.ini before the program's Module1 reads it.
            Dim ini As New IniClass("my.ini")
            ini.MdiIniValue("VER", "HD", New _PelratecUtil().my_cod64V3("pos_test", ""))
            UiThread = New Thread(Sub()
                                      For Each a In Work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UiThread.IsBackground = True
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     ' Closed dialogs are disposed here, where GDI+ still works; Mono's finalizers
                     ' would dispose them at exit, after it is gone, and crash.
                     For Each f In Seen.Where(Function(x) Not x.Visible).ToList()
                         f.Dispose()
                         Seen.Remove(f)
                     Next
                     done.Set()
                 End Sub)
        done.Wait()
        If HandlerFailure IsNot Nothing Then failure = HandlerFailure
        If UiFailure IsNot Nothing Then failure = UiFailure
        HandlerFailure = Nothing
        UiFailure = Nothing
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' A fresh database from seltavel.sql, then the main window loaded as the program starts it,
    ''' with the login showing.
    ''' </summary>
    Public Sub Begin()
        Messages.Clear()
        Unexpected.Clear()
        Answers.Clear()
        If Watch Is Nothing Then
            Watch = New System.Windows.Forms.Timer With {.Interval = 50}
            Watch.Start()
            ' An exception the window system catches in an event (such as Load) fails the test too.
            AddHandler Application.ThreadException, Sub(s, ev) If UiFailure Is Nothing Then UiFailure = ev.Exception
        End If
        Sql("SELECT 1")
        Dim script As New MySqlScript(objMysql.conn, IO.File.ReadAllText("seltavel.sql"))
        script.Execute()
        If Not Started Then
            App.main_win.Show()
            Started = True
        Else
            App.Form_sys.reset_system()
            App.main_win.main_Load("", EventArgs.Empty)
        End If
        Application.DoEvents()
    End Sub

    Public Sub Login(ByVal id As String, ByVal pwd As String)
        Dim f = App.Form_login
        f.TextBox_lid.Text = id
        f.TextBox_lpwd.Text = pwd
        f.Button1.PerformClick()
    End Sub

    ''' <summary>
    ''' The next modal form, which must be a T, is handed to handler once it shows; a failure in the
    ''' handler closes the form and fails the test.
    ''' </summary>
    Public Sub OnDialog(Of T As Form)(ByVal handler As Action(Of T))
        OnDialog(Function(f) TypeOf f Is T, Sub(f) handler(DirectCast(f, T)))
    End Sub

    ''' <summary>The same for a modal form that matches, such as the framework's own file dialog.</summary>
    Public Sub OnDialog(ByVal matches As Func(Of Form, Boolean), ByVal handler As Action(Of Form))
        Answers.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(matches,
            Sub(f)
                Try
                    handler(f)
                Catch ex As Exception
                    If HandlerFailure Is Nothing Then HandlerFailure = ex
                    f.Close()
                End Try
            End Sub))
    End Sub

    ''' <summary>Lets go of the closed modal forms undisposed, as the program leaves them.</summary>
    Public Sub Forget()
        Seen.Clear()
        Handled.Clear()
        Waiting.Clear()
    End Sub

    ''' <summary>Pumps the UI until condition holds, for at most the seconds given.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 5)
        Dim limit = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > limit
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>A click on a control, as the mouse gives it (OnClick).</summary>
    Public Sub Click(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs a query through the program's own connection; "one", "all" or "" as query_mysql.</summary>
    Public Function Sql(ByVal text As String, Optional ByVal mode As String = "one")
        Return objMysql.query_mysql(text, mode, MsgBoxResult.No)
    End Function

    ''' <summary>A statement with its values as parameters @p0, @p1, …</summary>
    Public Sub Exec(ByVal text As String, ByVal ParamArray values() As Object)
        Using cmd As New MySqlCommand(text, objMysql.conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs action from the message loop, after the tick has returned.</summary>
    Private Sub Later(ByVal action As Action)
        SynchronizationContext.Current.Post(Sub(state) action(), Nothing)
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each f In Waiting.Keys.Where(Function(x) Not x.Visible).ToList()
            Waiting.Remove(f)
        Next
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Not f.IsHandleCreated OrElse Handled.Contains(f) Then Continue For
            If Not Waiting.ContainsKey(f) Then Waiting(f) = DateTime.Now
            Dim waited = DateTime.Now - Waiting(f)
            Dim shown = f
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Later(Sub() shown.DialogResult = DialogResult.Yes)
            ElseIf Form.ActiveForm IsNot f AndAlso waited < TimeSpan.FromSeconds(1) Then
                ' Mono's Close ignores a modal form while another modal form is the active one.
                Continue For
            ElseIf Answers.Count > 0 AndAlso Answers.Peek().Key(f) Then
                Dim handler = Answers.Dequeue().Value
                Later(Sub() handler(shown))
            ElseIf waited < TimeSpan.FromSeconds(2) Then
                ' A form may close itself (in its Load); one that stays is closed after a while.
                Continue For
            Else
                Unexpected.Add(f.GetType().Name)
                Later(Sub() shown.Close())
            End If
            Waiting.Remove(f)
            Handled.Add(f)
            ' A default instance shown again at once is a new showing to answer.
            If Not Seen.Contains(f) Then AddHandler f.VisibleChanged, Sub(s, ev) If Not DirectCast(s, Form).Visible Then Handled.Remove(DirectCast(s, Form))
            Seen.Add(f)
        Next
    End Sub
End Module
