' Drives the program's own forms on the test's thread, as a user would, and answers its message boxes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    ' The text of each message box the program showed; each is answered with its first button (OK, Yes).
    Public Messages As New List(Of String)
    Private watcher As Timer

    ' Empties the program's settings and state, and answers message boxes shown on this thread.
    Public Sub Reset()
        Try
            DeleteSetting("bss")
        Catch ex As ArgumentException
        End Try
        SerSettings = New SerSetting
        hBuffer = "" : sBuffer = "" : tBuffer = "" : bNoConversion = False
        baseSerialRelay.My.MyProject.Forms.Dialog1 = Nothing
        Messages.Clear()
        If watcher IsNot Nothing Then watcher.Dispose()
        watcher = New Timer With {.Interval = 100}
        AddHandler watcher.Tick, AddressOf AnswerMessageBoxes
        watcher.Start()
    End Sub

    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
            Console.WriteLine(Messages.Last())
            box.Controls.OfType(Of Button)().First().PerformClick()
        Next
    End Sub

    Public Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Double = 10)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until done()
            If Date.Now > limit Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' A new default instance of the main window, shown on this thread; returns once it has loaded
    ' the stored settings.
    Public Function StartMain() As frmMain
        baseSerialRelay.My.MyProject.Forms.frmMain = Nothing
        Dim main As frmMain = baseSerialRelay.My.MyProject.Forms.frmMain
        main.Show()
        PumpUntil(Function() main.cmdSave.Enabled)
        Return main
    End Function

    ' Presses Start, runs act inside the relay loop, then presses Stop after the given seconds.
    Public Sub Relay(main As frmMain, act As Action, Optional seconds As Double = 1.5)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Dim ticker As New Timer With {.Interval = 100}
        AddHandler ticker.Tick, Sub()
                                    If act IsNot Nothing Then act() : act = Nothing
                                    If Date.Now > limit Then ticker.Stop() : main.cmdStop.PerformClick()
                                End Sub
        ticker.Start()
        main.cmdStart.PerformClick()
        ticker.Dispose()
    End Sub

    ' Stores the in, out A and out B port numbers, each at 9600,N,8,1.
    Public Sub StorePorts(ParamArray numbers As String())
        Dim names As String() = {"serin_{0}", "serout_{0}", "serout_{0}2"}
        For i As Integer = 0 To 2
            SaveSetting("bss", "settings", String.Format(names(i), "port"), numbers(i))
            SaveSetting("bss", "settings", String.Format(names(i), "baud"), "9600")
            SaveSetting("bss", "settings", String.Format(names(i), "parity"), "N")
            SaveSetting("bss", "settings", String.Format(names(i), "bits"), "8")
            SaveSetting("bss", "settings", String.Format(names(i), "stop"), "1")
        Next
    End Sub

    ' The table's rows, each as its four cells joined by "|".
    Public Function TableRows(main As frmMain) As String()
        Return main.DG1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value))).ToArray()
    End Function
End Module

' Pseudo-terminal pairs made by socat: the program's port COM<n> and its far end far<n>, in a new
' folder that MSCOMM_DIR names.
Friend Class PortPairs
    Implements IDisposable

    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly pairs As New List(Of Process)

    Public Sub New(count As Integer)
        IO.Directory.CreateDirectory(folder)
        For n As Integer = 1 To count
            pairs.Add(Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0}/COM{1} pty,raw,echo=0,link={0}/far{1}", folder, n)) With {.UseShellExecute = False}))
        Next
        Environment.SetEnvironmentVariable("MSCOMM_DIR", folder)
        PumpUntil(Function() IO.Directory.GetFiles(folder).Length = 2 * count)
    End Sub

    ' Writes text, a byte a character, into the far end of port n.
    Public Sub Send(n As Integer, text As String)
        Using far As New IO.FileStream(IO.Path.Combine(folder, "far" & n), IO.FileMode.Open, IO.FileAccess.Write)
            Dim bytes As Byte() = text.Select(Function(c) CByte(AscW(c))).ToArray()
            far.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    ' The bytes that came out of the far end of port n so far, as lower-case hex pairs.
    Public Function Received(n As Integer) As String
        Dim start As New ProcessStartInfo("timeout", "1 cat " & IO.Path.Combine(folder, "far" & n)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using cat As Process = Process.Start(start), bytes As New IO.MemoryStream
            cat.StandardOutput.BaseStream.CopyTo(bytes)
            Return String.Join(" ", bytes.ToArray().Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pair As Process In pairs
            pair.Kill()
        Next
        IO.Directory.Delete(folder, True)
    End Sub
End Class
