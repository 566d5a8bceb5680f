''' <summary>
''' Checks the serial settings dialog and the auto-start check box. Each dialog test resets state,
''' stores three ports at 9600,N,8,1, starts the main window and opens the dialog with its settings
''' button. Edits go into the dialog's text boxes, and results are read back both from the stored
''' bss settings and from SerSettings, the in-memory copy that the relay opens its ports with.
''' </summary>
Public Class SettingsTests
    Private Function OpenDialog() As Dialog1
        Reset()
        StorePorts("1", "2", "3")
        StartMain().cmdSerSettings.PerformClick()
        Return baseSerialRelay.My.MyProject.Forms.Dialog1
    End Function

    <Fact>
    Public Sub TheDialogShowsTheStoredSettingsAndOkSavesAndAppliesThem()
        Dim dialog As Dialog1 = OpenDialog()
        Assert.Equal({"1", "9600", "8", "N", "1", "2", "3"}, {dialog.txtPortIn.Text, dialog.txtBaudIn.Text, dialog.txtBitsIn.Text, dialog.txtParityIn.Text, dialog.txtStopIn.Text, dialog.txtPortOut.Text, dialog.txtPortOut2.Text})
        dialog.txtPortIn.Text = "4"
        ' Parity is kept as typed: lower-case e and upper-case M both pass and are stored
        ' unchanged.
        dialog.txtParityIn.Text = "e"
        dialog.txtParityOut.Text = "M"
        dialog.txtStopOut2.Text = "2"
        dialog.OK_Button.PerformClick()
        Assert.False(dialog.Visible)
        Assert.Equal({"4", "e", "M", "2"}, {GetSetting("bss", "settings", "serin_port"), GetSetting("bss", "settings", "serin_parity"), GetSetting("bss", "settings", "serout_parity"), GetSetting("bss", "settings", "serout_stop2")})
        ' PortOut2 was never edited and keeps its stored 3.
        Assert.Equal({"4", "e", "M", "2", "3"}, {SerSettings.PortIn, SerSettings.ParityIn, SerSettings.ParityOut, SerSettings.StopOut2, SerSettings.PortOut2})
    End Sub

    <Fact>
    Public Sub ABadParityShowsItsPortsMessageAndSavesNothing()
        Dim dialog As Dialog1 = OpenDialog()
        ' Each round breaks one parity box and presses OK. NE has two letters and empty has none,
        ' so both fail.
        Dim boxes As TextBox() = {dialog.txtParityIn, dialog.txtParityOut, dialog.txtParityOut2}
        Dim ports As String() = {"incoming", "outgoing port 1", "outgoing port 2"}
        dialog.txtPortIn.Text = "4"
        For i As Integer = 0 To 2
            boxes(i).Text = If(i = 1, "", "NE")
            dialog.OK_Button.PerformClick()
            Assert.StartsWith("Check your " & ports(i) & " parity settings", Messages.Last())
            ' After the failure the box is set back to n, so the next round fails only on the next
            ' port's box.
            boxes(i).Text = "n"
        Next
        ' Exactly one message per rejected OK, and the port edit to 4 was never saved or applied.
        Assert.Equal(3, Messages.Count)
        Assert.Equal("1", GetSetting("bss", "settings", "serin_port"))
        Assert.Equal("1", SerSettings.PortIn)
    End Sub

    <Fact>
    Public Sub TheCheckBoxesSetTheirFlagsAndCancelSavesNothing()
        Dim dialog As Dialog1 = OpenDialog()
        ' The check boxes act at once, before OK or Cancel: NoSerial and NoSerialOut are set and
        ' the main window's txtTest is shown.
        dialog.chkSerial.Checked = True
        dialog.chkIncoming.Checked = True
        Assert.True(SerSettings.NoSerial And SerSettings.NoSerialOut)
        Assert.True(baseSerialRelay.My.MyProject.Forms.frmMain.txtTest.Visible)
        dialog.txtPortIn.Text = "4"
        ' Cancel throws away the port edit, so the stored port stays 1.
        dialog.Cancel_Button.PerformClick()
        Assert.False(dialog.Visible)
        Assert.Equal("1", GetSetting("bss", "settings", "serin_port"))
    End Sub

    ''' <summary>
    ''' The autostart setting is saved the moment chkAuto changes. The Run value under LocalMachine
    ''' gets the executable path when checked and the startup folder when unchecked.
    ''' </summary>
    <Fact>
    Public Sub AutoStartIsSavedAtOnceAndWrittenToTheRunKey()
        Reset()
        Dim main As frmMain = StartMain()
        Try
            main.chkAuto.Checked = True
            Assert.Equal("True", GetSetting("bss", "settings", "autostart"))
            Assert.Equal(Application.ExecutablePath, RunValue())
            main.chkAuto.Checked = False
            Assert.Equal("False", GetSetting("bss", "settings", "autostart"))
            Assert.Equal(Application.StartupPath, RunValue())
        Finally
            ' With False, DeleteValue does not throw when the value is absent.
            RunKey().DeleteValue("baseSerialRelay", False)
        End Try
    End Sub

    <Fact>
    Public Sub AStartWithAutoStartSavedBeginsRelaying()
        Reset()
        SaveSetting("bss", "settings", "autostart", "True")
        ' NoSerial lets the auto-started relay run with no ports to open.
        SerSettings.NoSerial = True
        ' Clearing the default instance makes the next read create a new window, whose load then
        ' sees autostart True.
        baseSerialRelay.My.MyProject.Forms.frmMain = Nothing
        Dim main As frmMain = baseSerialRelay.My.MyProject.Forms.frmMain
        Dim relaying As Boolean = False
        Using stopper As New Timer With {.Interval = 100}
            AddHandler stopper.Tick, Sub()
                                         ' Stop is pressed from a timer tick, as in Relay, as soon
                                         ' as cmdStop is enabled, which marks that relaying began.
                                         If main.cmdStop.Enabled Then relaying = True : main.cmdStop.PerformClick()
                                     End Sub
            stopper.Start()
            main.Show()
            Try
                PumpUntil(Function() relaying)
            Finally
                RunKey().DeleteValue("baseSerialRelay", False)
            End Try
        End Using
        Assert.True(main.chkAuto.Checked)
    End Sub

    ''' <summary>
    ''' Opened writable so the Finally blocks can delete the value.
    ''' </summary>
    Private Function RunKey() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
    End Function

    Private Function RunValue() As String
        Return CStr(RunKey().GetValue("baseSerialRelay"))
    End Function
End Class
