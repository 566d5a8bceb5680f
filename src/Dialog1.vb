''' <summary>
''' A modal dialog for editing serial-port settings for one incoming and two outgoing ports. On load
''' it fills the text boxes from the per-user settings store under "bss"/"settings". On OK it checks
''' the three parity boxes, then writes every box both to that store and to the shared SerSettings
''' object before closing. The two checkboxes work apart from OK and Cancel: they update SerSettings
''' flags the moment they change.
''' </summary>
Public Class Dialog1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' This only ever sets the flag to True, and it runs before validation, so it stays set
        ' even if a parity check below fails. Clearing the flag is left to
        ' chkSerial_CheckedChanged.
        If chkSerial.Checked Then SerSettings.NoSerial = True

        With Me.txtParityIn
            ' The parity box must hold exactly one letter from N, E, O, M or S, in either case.
            ' For example, "Even", " N" or an empty box is rejected.
            If .Text = "N" Or .Text = "E" Or .Text = "O" Or .Text = "M" Or .Text = "S" _
              Or .Text = "n" Or .Text = "e" Or .Text = "o" Or .Text = "m" Or .Text = "s" Then
                'OK
            Else
                MsgBox("Check your incoming parity settings " & vbCrLf & "use (E)ven, (O)dd, (N)one, (M)ark, (S)pace", MsgBoxStyle.Exclamation)
                ' Leaving here keeps the dialog open with nothing saved. The checks run in order,
                ' so only the first bad parity box is reported.
                Exit Sub
            End If
        End With

        With Me.txtParityOut
            If .Text = "N" Or .Text = "E" Or .Text = "O" Or .Text = "M" Or .Text = "S" _
              Or .Text = "n" Or .Text = "e" Or .Text = "o" Or .Text = "m" Or .Text = "s" Then
                'OK
            Else
                MsgBox("Check your outgoing port 1 parity settings " & vbCrLf & "use (E)ven, (O)dd, (N)one, (M)ark, (S)pace", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End With

        With Me.txtParityOut2
            If .Text = "N" Or .Text = "E" Or .Text = "O" Or .Text = "M" Or .Text = "S" _
              Or .Text = "n" Or .Text = "e" Or .Text = "o" Or .Text = "m" Or .Text = "s" Then
                'OK
            Else
                MsgBox("Check your outgoing port 2 parity settings " & vbCrLf & "use (E)ven, (O)dd, (N)one, (M)ark, (S)pace", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End With


        ' Values are stored as raw text. Apart from parity, nothing is validated, so an empty or
        ' non-numeric baud rate is saved as it is.
        SaveSetting("bss", "settings", "serin_port", Me.txtPortIn.Text)
        SaveSetting("bss", "settings", "serin_baud", Me.txtBaudIn.Text)
        SaveSetting("bss", "settings", "serin_bits", Me.txtBitsIn.Text)
        SaveSetting("bss", "settings", "serin_parity", Me.txtParityIn.Text)
        SaveSetting("bss", "settings", "serin_stop", Me.txtStopIn.Text)

        SaveSetting("bss", "settings", "serout_port", Me.txtPortOut.Text)
        SaveSetting("bss", "settings", "serout_baud", Me.txtBaudOut.Text)
        SaveSetting("bss", "settings", "serout_bits", Me.txtBitsOut.Text)
        SaveSetting("bss", "settings", "serout_parity", Me.txtParityOut.Text)
        SaveSetting("bss", "settings", "serout_stop", Me.txtStopOut.Text)

        SaveSetting("bss", "settings", "serout_port2", Me.txtPortOut2.Text)
        SaveSetting("bss", "settings", "serout_baud2", Me.txtBaudOut2.Text)
        SaveSetting("bss", "settings", "serout_bits2", Me.txtBitsOut2.Text)
        SaveSetting("bss", "settings", "serout_parity2", Me.txtParityOut2.Text)
        SaveSetting("bss", "settings", "serout_stop2", Me.txtStopOut2.Text)


        ' The same text is also pushed into SerSettings, so the running program uses the new
        ' values without reading the store again.
        SerSettings.PortIn = Me.txtPortIn.Text
        SerSettings.BaudIn = Me.txtBaudIn.Text
        SerSettings.BitsIn = Me.txtBitsIn.Text
        SerSettings.ParityIn = Me.txtParityIn.Text
        SerSettings.StopIn = Me.txtStopIn.Text

        SerSettings.PortOut = Me.txtPortOut.Text
        SerSettings.BaudOut = Me.txtBaudOut.Text
        SerSettings.BitsOut = Me.txtBitsOut.Text
        SerSettings.ParityOut = Me.txtParityOut.Text
        SerSettings.StopOut = Me.txtStopOut.Text

        SerSettings.PortOut2 = Me.txtPortOut2.Text
        SerSettings.BaudOut2 = Me.txtBaudOut2.Text
        SerSettings.BitsOut2 = Me.txtBitsOut2.Text
        SerSettings.ParityOut2 = Me.txtParityOut2.Text
        SerSettings.StopOut2 = Me.txtStopOut2.Text

        ' The caller of ShowDialog receives OK only on this path, after everything has been saved.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Text edits are thrown away, but any NoSerial or NoSerialOut change made through the
        ' checkboxes has already been applied.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any read or assignment that fails is skipped and the next line runs. On a first run
        ' every missing key returns "", so the parity boxes fail validation until they are filled
        ' in.
        On Error Resume Next
        Me.txtPortIn.Text = GetSetting("bss", "settings", "serin_port", "")
        Me.txtBaudIn.Text = GetSetting("bss", "settings", "serin_baud", "")
        Me.txtBitsIn.Text = GetSetting("bss", "settings", "serin_bits", "")
        Me.txtParityIn.Text = GetSetting("bss", "settings", "serin_parity", "")
        Me.txtStopIn.Text = GetSetting("bss", "settings", "serin_stop", "")

        Me.txtPortOut.Text = GetSetting("bss", "settings", "serout_port", "")
        Me.txtBaudOut.Text = GetSetting("bss", "settings", "serout_baud", "")
        Me.txtBitsOut.Text = GetSetting("bss", "settings", "serout_bits", "")
        Me.txtParityOut.Text = GetSetting("bss", "settings", "serout_parity", "")
        Me.txtStopOut.Text = GetSetting("bss", "settings", "serout_stop", "")

        Me.txtPortOut2.Text = GetSetting("bss", "settings", "serout_port2", "")
        Me.txtBaudOut2.Text = GetSetting("bss", "settings", "serout_baud2", "")
        Me.txtBitsOut2.Text = GetSetting("bss", "settings", "serout_bits2", "")
        Me.txtParityOut2.Text = GetSetting("bss", "settings", "serout_parity2", "")
        Me.txtStopOut2.Text = GetSetting("bss", "settings", "serout_stop2", "")


        ' Checking the box from code raises chkSerial_CheckedChanged, which also shows
        ' frmMain.txtTest.
        If SerSettings.NoSerial = True Then Me.chkSerial.Checked = True
    End Sub

    Private Sub chkSerial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSerial.CheckedChanged
        ' This flag is held only in SerSettings. It is never written to the settings store.
        SerSettings.NoSerial = chkSerial.Checked
        If chkSerial.Checked = True Then
            frmMain.txtTest.Visible = True
        Else
            frmMain.txtTest.Visible = False
        End If
    End Sub

    Private Sub chkIncoming_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncoming.CheckedChanged
        ' This checkbox is not set from SerSettings on load, so it opens in its designer state
        ' each time.
        SerSettings.NoSerialOut = chkIncoming.Checked
    End Sub

End Class
