Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Drives the program as a user would: a fresh copy of the data file and the CAD stand-in's log for each
''' test, the program's own start, message boxes and file dialogs answered and recorded, and reads of the
''' data file.
''' </summary>
Public Module Harness
    Public ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of DialogResult)
    Private watcher As Timer
    ''' <summary>The file the next file dialog opens (Nothing: it is cancelled).</summary>
    Public FileAnswer As String
    ''' <summary>Actions run once on the next shown form of their type (modal dialogs).</summary>
    Private ReadOnly onShown As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>In a child run, each message is printed too.</summary>
    Private printing As Boolean

    Public ReadOnly Property DataFile As String
        Get
            Return Path.Combine(Bin, "kurara.mdb")
        End Get
    End Property

    Public ReadOnly Property LogFile As String
        Get
            Return Path.Combine(Bin, "cad.log")
        End Get
    End Property

    ''' <summary>A fresh data file and CAD log; the stand-in answers ID with the given point.</summary>
    Public Sub Fresh(Optional point As String = "100,100")
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' The fonts the program leaves to the finalizer are freed now, while this thread waits:
        ' libgdiplus can free a font twice when the finalizer runs beside a drawing.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        File.Copy(Path.Combine(Bin, "kurara.orig.mdb"), DataFile, True)
        File.Delete(Path.Combine(Bin, "kurarabk.mdb"))
        File.WriteAllText(LogFile, "")
        Environment.SetEnvironmentVariable("CADSTUB_LOG", LogFile)
        Environment.SetEnvironmentVariable("CADSTUB_POINT", point)
        ' A new state file is a freshly started CAD with one drawing open.
        File.Delete(Path.Combine(Bin, "cad.opened"))
        Environment.SetEnvironmentVariable("CADSTUB_OPENED", Path.Combine(Bin, "cad.opened"))
        Messages.Clear()
        answers.Clear()
        onShown.Clear()
        FileAnswer = Nothing
        Watch()
    End Sub

    Private Sub Watch()
        ' The program reads its version from the entry assembly, which here is the test runner.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(作図ツール.My.Application, New ApplicationServices.AssemblyInfo(GetType(作図ツール.frm起動処理).Assembly))
        If watcher Is Nothing Then
            watcher = New Timer With {.Interval = 50}
            AddHandler watcher.Tick, AddressOf AnswerBoxes
            watcher.Start()
        End If
    End Sub

    ''' <summary>The program's start (frm起動処理), returning the menu it opens.</summary>
    Public Function Start() As 作図ツール.frmメインメニュー
        Try
            Call New 作図ツール.frm起動処理().Show()
        Catch ex As ObjectDisposedException
            ' It opens the menu and closes itself while it loads, as in the program's own start.
        End Try
        Pump()
        Return Opened(Of 作図ツール.frmメインメニュー)()
    End Function

    ''' <summary>Queues the answers to the next message boxes (the first button where none is queued).</summary>
    Public Sub Answer(ParamArray rs As DialogResult())
        For Each r In rs
            answers.Enqueue(r)
        Next
    End Sub

    ''' <summary>Runs the action on the form of type T when it is next shown (a modal dialog's user).</summary>
    Public Sub WhenShown(Of T As Form)(action As Action(Of T))
        onShown.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim pending = onShown.FirstOrDefault(Function(p) p.Key Is f.GetType())
            If pending.Key IsNot Nothing AndAlso f.Visible Then
                onShown.Remove(pending)
                pending.Value.Invoke(f)
                Continue For
            End If
            If f.Visible AndAlso f.Controls.Cast(Of Control).Any(Function(c) c.GetType().Name = "DirComboBox") Then
                ' Mono's file dialog: the file name box is its editable combo box.
                If FileAnswer Is Nothing Then
                    CType(f.CancelButton, Button).PerformClick()
                Else
                    f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileAnswer
                    FileAnswer = Nothing
                    CType(f.AcceptButton, Button).PerformClick()
                End If
                Continue For
            End If
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible OrElse f.DialogResult <> DialogResult.None Then Continue For
            Dim t = f.GetType()
            Messages.Add(CStr(t.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            If printing Then Console.WriteLine("MSG " & Messages.Last().Replace(vbCrLf, " "))
            ' Mono's buttons stand in the order of their MessageBoxButtons set.
            Dim buttons = CType(t.GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button()).Where(Function(b) b IsNot Nothing).ToList()
            Dim kinds = {({DialogResult.OK}), ({DialogResult.OK, DialogResult.Cancel}), ({DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}),
                         ({DialogResult.Yes, DialogResult.No, DialogResult.Cancel}), ({DialogResult.Yes, DialogResult.No}), ({DialogResult.Retry, DialogResult.Cancel})}
            Dim kind = kinds(CInt(t.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
            Dim r = If(answers.Count > 0, answers.Dequeue(), kind(0))
            buttons(Array.IndexOf(kind, r)).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' A run in a process of its own, for paths that end the program (End): prints each message, and MENU
    ''' when the start reaches the menu. KURARA_OPEN names the file its file dialog opens.
    ''' </summary>
    Public Function Main(args As String()) As Integer
        printing = True
        Watch()
        FileAnswer = Environment.GetEnvironmentVariable("KURARA_OPEN")
        If Start() IsNot Nothing Then Console.WriteLine("MENU")
        Return 0
    End Function

    ''' <summary>Runs Main in a child process and returns what it printed.</summary>
    Public Function Child(Optional open As String = Nothing) As String
        Dim p As New ProcessStartInfo("mono", Path.Combine(Bin, "kurara.Tests.exe")) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Bin}
        If open IsNot Nothing Then p.EnvironmentVariables("KURARA_OPEN") = open
        Using pr = Process.Start(p)
            Dim out = pr.StandardOutput.ReadToEnd()
            pr.WaitForExit()
            Return out
        End Using
    End Function

    ''' <summary>Lets the forms run for a while.</summary>
    Public Sub Pump(Optional ms As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub

    ''' <summary>The open form of the given type.</summary>
    Public Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) Not f.IsDisposed AndAlso f.Visible)
    End Function

    ''' <summary>Clicks a button; the dialogs it opens are answered meanwhile.</summary>
    Public Sub Click(b As Button)
        b.PerformClick()
        Pump()
    End Sub

    ''' <summary>Types into a text box and presses Enter, as the user does.</summary>
    Public Sub 入力(box As TextBox, value As String)
        box.Text = value
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(box, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>Types text into a grid cell as the user does; the blank last line starts a new row.</summary>
    Public Sub 入力(g As C1.Win.C1TrueDBGrid.C1TrueDBGrid, row As Integer, col As Integer, text As String)
        Dim d = g.Controls.OfType(Of DataGridView)().First()
        d.Focus()
        d.CurrentCell = d.Rows(row).Cells(col)
        d.BeginEdit(True)
        d.EditingControl.Text = text
        d.EndEdit()
        Pump(30)
    End Sub

    ''' <summary>図面作成 is closed to an unregistered copy: the program is started, then the screen is opened itself.</summary>
    Public Function 図面作成() As 作図ツール.frm図面作成
        Start()
        Dim f As New 作図ツール.frm図面作成
        f.Show()
        Pump()
        Return f
    End Function

    ''' <summary>The figure options screen, from the menu's オプション.</summary>
    Public Function 図形オプション() As 作図ツール.frm図形オプション
        Click(Start().btnオプション)
        Click(Opened(Of 作図ツール.frmオプション)().btn図形オプション)
        Return Opened(Of 作図ツール.frm図形オプション)()
    End Function

    ''' <summary>What the CAD stand-in received.</summary>
    Public Function CadLog() As String
        Return File.ReadAllText(LogFile)
    End Function

    ''' <summary>One value from the test's data file.</summary>
    Public Function Query(sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & DataFile)
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Execute(sql As String)
        Using c As New SqliteConnection("Data Source=" & DataFile)
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
