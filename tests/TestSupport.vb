Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a small SQLite database of each test's own (the schema and rows of
''' stubs/epmDatabase.sql, then the test's own SQL), a fresh registry as a new user has it, and
''' dialogs answered from a timer as a user would answer them.
''' </summary>
Friend Module TestSupport
    Friend Const RegKey As String = "SOFTWARE\EcoPrintManagement\InspectProgramSetting"

    Friend Function MakeDb(Optional ByVal extraSql As String = "") As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "epmtest_" & Guid.NewGuid().ToString("N") & ".mdb")
        RunSql(path, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "epmDatabase.sql")) & extraSql)
        Return path
    End Function

    Friend Sub RunSql(ByVal path As String, ByVal sql As String)
        Dim psi As New Diagnostics.ProcessStartInfo("sqlite3", path) With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            p.StandardInput.WriteLine(sql)
            p.StandardInput.Close()
            p.WaitForExit()
        End Using
    End Sub

    Friend ReadOnly Property WorkCopy As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "Work_epmDatabase.mdb")
        End Get
    End Property

    ''' <summary>A new user: no settings, no registration, no work copy.</summary>
    Friend Sub NewUser(Optional ByVal dbPath As String = Nothing)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\EcoPrintManagement", False)
        If dbPath IsNot Nothing Then RegAccess.SetReg(RegKey, "DatabasePath", dbPath)
        IO.File.Delete(WorkCopy)
    End Sub

    ''' <summary>Starts the console as the program does; each dialog met gets the next answer.</summary>
    Friend Function StartConsole(ByVal seen As List(Of String), ByVal ParamArray answers As Action(Of Form)()) As frmConsoleInspect
        Dim f As New frmConsoleInspect
        Using New Answerer(seen, answers)
            f.Show()
        End Using
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A new user within the trial, on a database of the test's own.</summary>
    Friend Function StartNewUser(Optional ByVal extraSql As String = "") As frmConsoleInspect
        NewUser(MakeDb(extraSql))
        Return StartConsole(New List(Of String), Click("キャンセル"))
    End Function

    ''' <summary>Runs the action while the timer answers the dialogs it opens.</summary>
    Friend Function Answering(ByVal action As Action, ByVal ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim seen As New List(Of String)
        Using New Answerer(seen, answers)
            action()
        End Using
        Return seen
    End Function

    Friend Function Click(ByVal buttonText As String) As Action(Of Form)
        Return Sub(f As Form)
                   Dim b As Button = FindButton(f, buttonText)
                   Assert.True(b IsNot Nothing, "no button " & buttonText & " on " & Describe(f))
                   f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
               End Sub
    End Function

    Friend Function CloseForm() As Action(Of Form)
        Return Sub(f As Form) f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
    End Function

    Private Function FindButton(ByVal c As Control, ByVal text As String) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso child.Text = text Then Return DirectCast(child, Button)
            Dim b As Button = FindButton(child, text)
            If b IsNot Nothing Then Return b
        Next
        Return Nothing
    End Function

    ''' <summary>The form's type and caption, and for a message box its text.</summary>
    Friend Function Describe(ByVal f As Form) As String
        Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return f.GetType().Name & "|" & f.Text & If(msg Is Nothing, "", "|" & CStr(msg.GetValue(f)))
    End Function

    Private Class Answerer
        Implements IDisposable
        Private ReadOnly Seen As List(Of String)
        Private ReadOnly Answers As Queue(Of Action(Of Form))
        Private ReadOnly Handled As New HashSet(Of Form)
        Private ReadOnly Timer As New Windows.Forms.Timer With {.Interval = 100}

        Public Sub New(ByVal seen As List(Of String), ByVal answers As Action(Of Form)())
            Me.Seen = seen
            Me.Answers = New Queue(Of Action(Of Form))(answers)
            AddHandler Timer.Tick, AddressOf Tick
            Timer.Start()
        End Sub

        Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If TypeOf f Is frmConsoleInspect OrElse Not f.Visible OrElse Handled.Contains(f) Then Continue For
                Handled.Add(f)
                Seen.Add(Describe(f))
                If Answers.Count = 0 Then
                    ' A dialog nobody expected: closed, and left in Seen for the test to see.
                    CloseForm()(f)
                Else
                    Answers.Dequeue()(f)
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Timer.Stop()
            Timer.Dispose()
        End Sub
    End Class
End Module

Friend Module GridText
    ''' <summary>The first count rows of the grid, each as its cells joined with "|".</summary>
    Friend Function Rows(ByVal d As DataGridView, ByVal count As Integer) As String()
        Return Enumerable.Range(0, count).Select(Function(r) String.Join("|", Enumerable.Range(0, d.ColumnCount).Select(Function(c) CStr(d(c, r).Value)))).ToArray()
    End Function
End Module
