Imports System.Reflection

<Assembly: Apartment(System.Threading.ApartmentState.STA)>

''' <summary>
''' Runs the program as it joins itself: a fresh data folder as the working directory, mainForm's
''' default instance shown (its Load builds every tab), and the modal dialogs it opens answered by
''' the test. Every message box is recorded in Messages and answered with its first button unless the
''' test queued another answer. An answer that throws closes its dialog, and CloseMain then fails the test.
''' </summary>
Public Module Harness

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly msgAnswers As New Queue(Of DialogResult)
    Private WithEvents dialogTimer As Timer
    Private ReadOnly handled As New HashSet(Of Form)
    Private answerError As Exception

    Public ReadOnly Property RepoRoot As String
        Get
            Dim d As String = Path.GetDirectoryName(GetType(Harness).Assembly.Location)
            While Not File.Exists(Path.Combine(d, "src", "caldelix.vbproj"))
                d = Path.GetDirectoryName(d)
            End While
            Return d
        End Get
    End Property

    ''' <summary>A new folder holding data/account.mdb made from the shipped schema; it becomes the working directory.</summary>
    Public Function NewDataFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "caldelix-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(dir, "data"))
        Dim p As New Process()
        p.StartInfo.FileName = "sqlite3"
        p.StartInfo.Arguments = """" & Path.Combine(dir, "data", "account.mdb") & """ "".read '" & Path.Combine(RepoRoot, "src", "data", "account.sql") & "'"""
        p.StartInfo.UseShellExecute = False
        p.Start()
        p.WaitForExit()
        Environment.CurrentDirectory = dir
        Return dir
    End Function

    ''' <summary>The program's main window, its default instance.</summary>
    Public ReadOnly Property Main As caldelix.mainForm
        Get
            Return Global.caldelix.My.MyProject.Forms.mainForm
        End Get
    End Property

    ''' <summary>Shows the main window on the working directory's data folder; Load runs here.</summary>
    Public Function StartMain() As caldelix.mainForm
        Messages.Clear()
        StartPump()
        Dim f As caldelix.mainForm = Main
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Closes the main window as the user does (FormClosing runs) and lets a new default instance be made.</summary>
    Public Sub CloseMain()
        Dim f As caldelix.mainForm = Main
        If Not f.IsDisposed Then
            f.Close()
            f.Dispose()
        End If
        Application.DoEvents()
        Global.caldelix.My.MyProject.Forms.mainForm = Nothing
        answers.Clear()
        msgAnswers.Clear()
        If answerError IsNot Nothing Then
            Dim e As Exception = answerError
            answerError = Nothing
            Throw New Exception("A dialog answer threw, so its dialog was closed: " & e.Message, e)
        End If
    End Sub

    ''' <summary>The next modal form of type T that opens is handed to act (which closes it).</summary>
    Public Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        StartPump()
        answers.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(DirectCast(f, T))))
    End Sub

    ''' <summary>The next message box is answered with this button.</summary>
    Public Sub OnMessage(ByVal result As DialogResult)
        StartPump()
        msgAnswers.Enqueue(result)
    End Sub

    Private Sub StartPump()
        If dialogTimer Is Nothing Then
            dialogTimer = New Timer()
            dialogTimer.Interval = 50
        End If
        dialogTimer.Enabled = True
    End Sub

    Private Sub dialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles dialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse handled.Contains(f) Then Continue For
            handled.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                AnswerMessageBox(f)
            ElseIf answers.Count > 0 AndAlso answers.Peek().Key.IsInstanceOfType(f) Then
                Answer(f, answers.Dequeue().Value)
            Else
                Messages.Add("unexpected dialog: " & f.GetType().Name)
                f.DialogResult = DialogResult.Cancel
            End If
            Exit For
        Next
    End Sub

    ''' <summary>Runs the test's answer to dialog f; if it throws, keeps the exception for CloseMain and closes f.</summary>
    Friend Sub Answer(ByVal f As Form, ByVal act As Action(Of Form))
        Try
            act(f)
        Catch ex As Exception
            If answerError Is Nothing Then answerError = ex
            Messages.Add("dialog answer threw: " & ex.Message)
            f.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    Private Sub AnswerMessageBox(ByVal f As Form)
        Dim textField As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Messages.Add(CStr(textField.GetValue(f)))
        Dim buttons As MessageBoxButtons = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
        Dim first As DialogResult = If(buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel, DialogResult.Yes, DialogResult.OK)
        f.DialogResult = If(msgAnswers.Count > 0, msgAnswers.Dequeue(), first)
    End Sub

    ''' <summary>Lets queued window messages and timers run for about ms milliseconds.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

End Module
