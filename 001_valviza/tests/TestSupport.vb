Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: Xunit.v3.Parallelization(Mode:=Xunit.Sdk.ParallelMode.None)>

''' <summary>
''' Runs the program's forms on one UI thread (My.Forms default instances belong to a thread),
''' against a fresh copy of the shipped database at StartupPath/shuju/db.mdb.
''' </summary>
Public Module TestSupport
    ' The runner queues a shutdown watchdog as it returns; if Mono begins to exit while that
    ' work item creates its first timer, the runtime aborts. A short pause lets it start first.
    Public Function Main(ByVal args() As String) As Integer
        Dim code As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Thread.Sleep(500)
        Return code
    End Function

    ''' <summary>
    ''' The single UI thread every OnUi call shares; it is started by the first call and lives until
    ''' the process exits.
    ''' </summary>
    Private ui As Thread
    Private uiControl As Control
    ''' <summary>
    ''' Signals that uiControl has a window handle, so that Invoke has a thread to marshal to.
    ''' </summary>
    Private ReadOnly ready As New ManualResetEvent(False)

    Public ReadOnly Property DbPath As String
        Get
            Return Path.Combine(Application.StartupPath, "shuju", "db.mdb")
        End Get
    End Property

    Public Sub OnUi(ByVal action As Action)
        SyncLock ready
            ' The check sits inside the lock so that calls arriving together still start only one
            ' thread.
            If ui Is Nothing Then
                ui = New Thread(Sub()
                                    AddHandler Application.ThreadException, Sub(s, e) Console.WriteLine("UI error: " & e.Exception.ToString())
                                    uiControl = New Control()
                                    ' Forces the window handle to be created on this thread;
                                    ' without a handle, Invoke on uiControl would throw.
                                    uiControl.CreateControl()
                                    ready.Set()
                                    ' Runs a message loop with no main form, so it never returns;
                                    ' IsBackground keeps it from holding the process open.
                                    Application.Run()
                                End Sub)
                ui.SetApartmentState(ApartmentState.STA)
                ui.IsBackground = True
                ui.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim err As Exception = Nothing
        ' Invoke blocks the calling thread until the action finishes on the UI thread; any
        ' exception is caught there and rethrown here with its original stack trace.
        uiControl.Invoke(New MethodInvoker(Sub()
                                               Try
                                                   action()
                                               Catch ex As Exception
                                                   err = ex
                                               End Try
                                           End Sub))
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Public Sub FreshDb()
        ' Overwrites the working database with the shipped copy, so every test that calls this
        ' starts from the same rows.
        File.Copy(Path.Combine(Application.StartupPath, "shuju", "shipped.mdb"), DbPath, True)
    End Sub

    Private Function Command(ByVal cn As SqliteConnection, ByVal sql As String, ByVal args() As Object) As SqliteCommand
        Dim cmd As New SqliteCommand(sql, cn)
        For Each a As Object In args
            ' Parameters get no names, so they bind in order to the "?" markers in the SQL.
            cmd.Parameters.Add(New SqliteParameter() With {.Value = a})
        Next
        Return cmd
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray args() As Object) As String
        Using cn As New SqliteConnection("Data Source=" & DbPath)
            cn.Open()
            Dim v As Object = Command(cn, sql, args).ExecuteScalar()
            ' A missing row and a NULL value both come back as "", so tests compare strings only.
            Return If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
        End Using
    End Function

    Public Sub Exec(ByVal sql As String, ByVal ParamArray args() As Object)
        Using cn As New SqliteConnection("Data Source=" & DbPath)
            cn.Open()
            Command(cn, sql, args).ExecuteNonQuery()
        End Using
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        ' Looks up an instance method by name alone, public or not; the name must match exactly
        ' one method.
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            ' Unwraps the reflection wrapper so tests see the method's own exception; the Return
            ' after it is never reached.
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    ''' <summary>Runs action, answering every message box it opens; returns their texts.</summary>
    Public Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' Reads the private text field of the form that MessageBox shows, so each box's message
        ' can be recorded.
        Dim textField As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' A Forms timer ticks through the thread's message loop, which a modal box keeps pumping,
        ' so this must run on the UI thread.
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       ' The DialogResult check skips a box already answered but
                                       ' not yet closed, so no text is recorded twice; setting
                                       ' DialogResult ends the modal loop.
                                       If f.Modal AndAlso textField.DeclaringType.IsInstanceOfType(f) AndAlso f.DialogResult = DialogResult.None Then
                                           texts.Add(CStr(textField.GetValue(f)))
                                           f.DialogResult = answer
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' Keeps the UI responsive for about ms milliseconds; Pump(200) runs roughly 20 rounds of
    ''' DoEvents plus a 10 ms sleep.
    ''' </summary>
    Public Sub Pump(ByVal ms As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Public Sub CloseAll()
        ' Iterates over a copy, because closing a form removes it from OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
            f.Dispose()
        Next
    End Sub
End Module
