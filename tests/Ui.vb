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
    Private ReadOnly Answers As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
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
                     done.Set()
                 End Sub)
        done.Wait()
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

    ''' <summary>The next modal form, which must be a T, is handed to handler once it shows.</summary>
    Public Sub OnDialog(Of T As Form)(ByVal handler As Action(Of T))
        Answers.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handler(DirectCast(f, T))))
    End Sub

    ''' <summary>Runs a query through the program's own connection; "one", "all" or "" as query_mysql.</summary>
    Public Function Sql(ByVal text As String, Optional ByVal mode As String = "one")
        Return objMysql.query_mysql(text, mode, MsgBoxResult.No)
    End Function

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal OrElse Handled.Contains(f) Then Continue For
            Handled.Add(f)
            Dim shown = f
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.BeginInvoke(New Action(Sub() shown.DialogResult = DialogResult.Yes))
            ElseIf Answers.Count > 0 AndAlso Answers.Peek().Key.IsInstanceOfType(f) Then
                Dim handler = Answers.Dequeue().Value
                f.BeginInvoke(New Action(Sub() handler(shown)))
            Else
                Unexpected.Add(f.GetType().Name)
                f.BeginInvoke(New Action(Sub() shown.Close()))
            End If
        Next
    End Sub
End Module
