''' <summary>
''' Starts the board stand-in (stubs/board.py) for one test: a folder of its own holding the
''' default configuration as the active config.yaml, its pty linked at Link, which becomes the
''' program's port.
''' </summary>
Public Class Board
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "board-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Link As String
    Private ReadOnly stub As Process

    Public Sub New(Optional link As String = Nothing, Optional alarm As Boolean = False)
        Me.Link = If(link, Folder & ".tty")
        Directory.CreateDirectory(Folder)
        File.Copy(DefaultConfig, Path.Combine(Folder, "config.yaml"))
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "stubs", "board.py"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        stub = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" --dir ""{1}"" --link ""{2}""{3}", Path.Combine(root, "stubs", "board.py"), Folder, Me.Link, If(alarm, " --alarm", ""))) With {.UseShellExecute = False})
        Do Until File.Exists(Me.Link)
            Threading.Thread.Sleep(50)
        Loop
        serportname = Me.Link
    End Sub

    Public Shared ReadOnly Property DefaultConfig As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Garsatragr.yaml")
        End Get
    End Property

    ''' <summary>
    ''' The program's message boxes (Mono's MessageBoxForm), answered with Antwort by a thread of
    ''' its own; Meldungen holds their texts.
    ''' </summary>
    Public Shared Antwort As DialogResult = DialogResult.OK
    Public Shared ReadOnly Meldungen As New List(Of String)

    Shared Sub New()
        Dim t As New Thread(AddressOf Antworten) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Shared Sub Antworten()
        Dim beantwortet As New HashSet(Of Form)
        Do
            Thread.Sleep(100)
            Try
                For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible).ToArray()
                    If beantwortet.Add(box) Then box.BeginInvoke(New Action(Sub() Beantworten(box)))
                Next
            Catch ex As InvalidOperationException
            End Try
        Loop
    End Sub

    Private Shared Sub Beantworten(box As Form)
        SyncLock Meldungen
            Meldungen.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
        End SyncLock
        box.DialogResult = Antwort
    End Sub

    ''' <summary>
    ''' Runs the window's messages until the condition holds, at most ten seconds.
    ''' </summary>
    Public Shared Sub WaitFor(condition As Func(Of Boolean))
        Dim ende = DateTime.Now.AddSeconds(10)
        Do Until condition() OrElse DateTime.Now > ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        stub.Kill()
        stub.WaitForExit()
        ' Runs what the program's workers posted back to this thread when they completed.
        Application.DoEvents()
        If File.Exists(Link) Then File.Delete(Link)
        Directory.Delete(Folder, True)
    End Sub
End Class
