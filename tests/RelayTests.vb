''' <summary>
''' Checks the relay end to end. Each test stores three ports and one table row, then starts the
''' main window. Relay presses Start, runs an action inside the relay run and presses Stop. Bytes
''' are written into the far end of port 1's socat pair and read back as hex pairs from the far ends
''' of ports 2 and 3, and the log box Text1 is checked for what was heard and sent.
''' </summary>
Public Class RelayTests
    ''' <summary>
    ''' Stores ports 1, 2 and 3 and a single row that listens for listenFor and sends 01 02 on the
    ''' first out port and 0a 80 on the second. It also sets the oldtextboxs mark that a first start
    ''' leaves behind, so the table starts from this row alone.
    ''' </summary>
    Private Function StartWithRow(listenFor As String) As frmMain
        Reset()
        StorePorts("1", "2", "3")
        SaveSetting("bss", "upgrades", "oldtextboxs", "DONE")
        SaveSetting("bss", "settings", "ser_In_cmd0", listenFor)
        SaveSetting("bss", "settings", "ser_Out_cmd0", "01 02")
        SaveSetting("bss", "settings", "ser_Out2_cmd0", "0a 80")
        Return StartMain()
    End Function

    <Fact>
    Public Sub RelaysAMatchedCommandOnceToBothOutPorts()
        Using ports As New PortPairs(3)
            Dim main As frmMain = StartWithRow("41 42")
            ' AB followed by CR LF arrives on port 1. The log shows the heard bytes as hex without
            ' leading zeros, so 41 42 0d 0a appears as 41 42 d a.
            Relay(main, Sub() ports.Send(1, "AB" & vbCrLf))
            Assert.Equal("01 02", ports.Received(2))
            Assert.Equal("0a 80", ports.Received(3))
            Assert.Contains("41 42 d a", main.Text1.Text)
            Assert.Contains("Sent: 01 02", main.Text1.Text)
            Assert.Contains("Sent: 0a 80", main.Text1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StopClosesThePortsAndStartRelaysAgain()
        Using ports As New PortPairs(3)
            Dim main As frmMain = StartWithRow("41 42")
            Relay(main, Sub() ports.Send(1, "AB"))
            Assert.True(main.cmdStart.Enabled)
            Assert.False(main.cmdStop.Enabled)
            ' After Stop all three ports are closed, so the second Start below has to reopen them.
            Assert.False(main.MSCommIn.PortOpen Or main.MSCommOut.PortOpen Or main.MSCommOut2.PortOpen)
            ' The leading x does not stop the match. Received reads everything that came out so
            ' far, so each out port holds both runs' bytes, 01 02 01 02.
            Relay(main, Sub() ports.Send(1, "xAB"))
            Assert.Equal("01 02 01 02", ports.Received(2))
            Assert.Equal("0a 80 0a 80", ports.Received(3))
        End Using
    End Sub

    <Fact>
    Public Sub TheTestBoxIsMatchedAsTextWithNoSerialPorts()
        ' No PortPairs are made here. Checking chkSerial in the settings dialog sets NoSerial (see
        ' SettingsTests), and txtTest is typed into in place of the incoming port.
        Dim main As frmMain = StartWithRow("AB")
        main.cmdSerSettings.PerformClick()
        baseSerialRelay.My.MyProject.Forms.Dialog1.chkSerial.Checked = True
        Relay(main, Sub()
                        main.txtTest.Focus()
                        main.txtTest.Text = "AB"
                        ' Focus is moved off txtTest after its text is set. The asserts expect AB
                        ' logged as text on its own line, not as hex, and the box emptied.
                        main.cmdStop.Focus()
                    End Sub)
        Assert.Contains(vbCrLf & "AB" & vbCrLf, main.Text1.Text)
        Assert.Contains("Sent: 01 02", main.Text1.Text)
        Assert.Equal("", main.txtTest.Text)
    End Sub

    <Fact>
    Public Sub DoubleClickingARowHeaderSendsItsCommands()
        Using ports As New PortPairs(3)
            Dim main As frmMain = StartWithRow("41 42")
            ' The double-click is raised by calling DataGridView's protected
            ' OnRowHeaderMouseDoubleClick through reflection. Column -1 is the row header, row 0
            ' is the stored row, and a click count of 2 makes it a double click.
            Dim doubleClick As Reflection.MethodInfo = GetType(DataGridView).GetMethod("OnRowHeaderMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Relay(main, Sub() doubleClick.Invoke(main.DG1, {New DataGridViewCellMouseEventArgs(-1, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))}))
            Assert.Equal("01 02", ports.Received(2))
            Assert.Equal("0a 80", ports.Received(3))
            Assert.Contains("Sent: 01 02", main.Text1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub APortThatCannotOpenShowsItsMessageAndLogsTheError()
        Using ports As New PortPairs(3)
            Dim main As frmMain = StartWithRow("41 42")
            Dim log As String = IO.Path.Combine(Application.StartupPath, "srErrorLog.txt")
            ' The log file may already hold lines from earlier runs, so only the lines after these
            ' are checked.
            Dim logged As Integer = If(IO.File.Exists(log), IO.File.ReadAllLines(log).Length, 0)
            ' COM9 has no device file in the PortPairs folder, so opening the in port fails.
            ' Parity X fails the port's Settings check, so the second out port fails too. Each
            ' failure shows its own message, leaves Start enabled and logs one line.
            SerSettings.PortIn = "9"
            SerSettings.ParityOut2 = "X"
            main.cmdStart.PerformClick()
            Assert.Equal({"There may be a problem with the incomming port settings, check and try again",
                          "There may be a problem with the outgoing port 2 settings, check and try again"}, Messages)
            Assert.True(main.cmdStart.Enabled)
            Assert.False(main.cmdStop.Enabled)
            Dim lines As String() = IO.File.ReadAllLines(log).Skip(logged).Where(Function(l) l <> "").ToArray()
            Assert.Equal(2, lines.Length)
            Assert.Matches("^\S+ Error in OpenSerialIn with parameters : 9600,N,8,1 EN: \d+$", lines(0))
            Assert.Contains("9600,X,8,1 EN: ", lines(1))
        End Using
    End Sub
End Class
