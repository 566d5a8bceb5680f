' Relays serial data: it watches incoming data for input commands listed in the DG1 grid and sends
' each matching row's output strings to two outgoing ports. Load starts a one-shot timer that
' restores the port settings and grid rows from the VB application settings store, under the "bss"
' key, and may start relaying straight away. BeginOperation opens all three ports and polls on the
' UI thread until Stop re-enables the Start button. Grid edits set bNeedsSaving, which drives the
' save prompt on close.
Option Strict Off
Option Explicit On
Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Main (breadboard) methods"

    ''' <summary>
    ''' Only sets the caption and starts Timer1; loading settings and any auto start wait for the
    ''' first tick, after the form has finished loading.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo ErrorHandler

        Me.Text = "base Serial Relay v2.0.0"

        Timer1.Enabled = True

        Exit Sub

ErrorHandler:
        ' Resume Next goes on at the statement after the failing one, so a failed caption still
        ' lets the timer start.
        LogError("Error during form load, " & Err.Description, Err.Number)
        Resume Next

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'once form is loaded, load last used settings
        Timer1.Enabled = False
        LoadSettings()
        cmdSave.Enabled = True 'cos form gets changed from forms menu
        If chkAuto.Checked = True Then
            ' DoEvents lets pending paint messages run first, because BeginOperation does not
            ' return until relaying stops, keeping this tick handler on the stack. Timer1 was
            ' disabled first, so no second tick can re-enter.
            Application.DoEvents()
            BeginOperation()
        End If
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        BeginOperation()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        On Error Resume Next
        ' Setting cmdStart.Enabled back to True is what ends the polling loop in BeginOperation,
        ' which sees it after its next DoEvents call; the ports are closed here and again when
        ' that loop exits.
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        SerialClose()
    End Sub

    Private Sub BeginOperation()
        ' Start is disabled first because the loop below exits when cmdStart.Enabled is True; left
        ' enabled, it would stop after one pass.
        cmdStart.Enabled = False
        cmdStop.Enabled = True
        Text1.Clear()
        Dim Success As Boolean
        ' And, unlike AndAlso, calls all three opens even when an earlier one fails; Success is
        ' True only if each returns True.
        Success = OpenSerialIn() And OpenSerialOut() And OpenSerialOut2()
        If Success = True Then
            ' The loop runs on the UI thread, and the DoEvents calls are the only points where
            ' clicks, edits and the close handler can run. Each pass reads, trims the display and
            ' relays at most one match, then sleeps 100 ms, during which the form does not
            ' respond.
            Do
                Application.DoEvents()
                ReadSerial2()

                Application.DoEvents()

                DealWithBuffer()
                Application.DoEvents()
                CheckBuffer()
                System.Threading.Thread.Sleep(100) 'need 2 read much slower due to now reading into a buffer
                Application.DoEvents()
            Loop Until cmdStart.Enabled = True
            SerialClose()
        Else
            ' After a failed open the buttons return to the stopped state so Start can be tried
            ' again.
            cmdStart.Enabled = True
            cmdStop.Enabled = False
        End If

    End Sub

    Public Function baseConvert() As String
        Return ""
    End Function


    Sub DealWithBuffer()

        On Error GoTo errorhandler

        ' The display is cleared outright, not trimmed, once it passes 10000 characters, so older
        ' output is lost all at once.
        If Len(Text1.Text) > 10000 Then
            Text1.Clear()
        End If

        Exit Sub

errorhandler:
        LogError("An error occurred in DealWithBuffer, sbuffer is: " & sBuffer, Err.Number)

    End Sub

    ''' <summary>
    ''' Scans rows in order and relays only for the first row whose input command occurs anywhere in
    ''' hBuffer; other matches wait for later passes. Column 3 is not used here.
    ''' </summary>
    Sub CheckBuffer()

        Dim in_cmd, out_cmd, out_cmd2 As String
        'moves along the table rows
        Dim b As Integer = 0
        For b = 0 To DG1.RowCount - 1
            in_cmd = DG1.Item(0, b).Value
            out_cmd = DG1.Item(1, b).Value
            out_cmd2 = DG1.Item(2, b).Value
            Application.DoEvents()
            ' The in_cmd <> "" test is needed because InStr reports a match at position 1 for an
            ' empty search string, which would make blank rows fire on every pass.
            If InStr(hBuffer, in_cmd) > 0 And in_cmd <> "" Then
                SendSerialHex(out_cmd, "A")
                SendSerialHex(out_cmd2, "B")
                sBuffer = ""
                ' Keeps only what came after the match, so each match is relayed once.
                hBuffer = Mid(hBuffer, InStr(hBuffer, in_cmd) + Len(in_cmd))
                Exit Sub

            End If
        Next

    End Sub


#End Region

#Region "Helper methods"
    ''' <summary>
    ''' Checks the five txtOutMsg boxes for two-character groups split by single spaces. p counts
    ''' characters since the last accepted space; each time it reaches 3, character k must be a
    ''' space and character k-2 must not be. For "FF 12" the space at 3 passes and p resets, and
    ''' "12" is never checked because no third character follows. For "FFF" the third character
    ''' fails. After a failure p is not reset, so each box shows at most one message. The characters
    ''' are not checked to be hex digits.
    ''' </summary>
    Public Function CheckHexOutput() As Boolean

        On Error GoTo ErrorHandler

        CheckHexOutput = True
        For i As Integer = 0 To 4
            Dim p As Integer
            p = 0
            If Len(txtOutMsg(i).Text) > 0 Then
                Application.DoEvents()
                For k As Integer = 1 To Len(txtOutMsg(i).Text)
                    p = p + 1
                    Application.DoEvents()
                    If p = 3 Then
                        'only do next part if few chars have been entered
                        If Mid(txtOutMsg(i).Text, k, 1) = " " Then
                            'its a space, so check previous 2 chars are not a space
                            If Mid$(txtOutMsg(i).Text, k - 2, 1) <> " " Then
                                p = 0
                            Else
                                MsgBox("Please check your hex output string, it must send 2 x hex chars + a space" & vbCrLf & "e.g  FF 12 A0")
                                CheckHexOutput = False
                            End If
                        Else 'theres no spaces !
                            MsgBox("Please check your hex output string, it must send 2 x hex chars + a space" & vbCrLf & "e.g  FF 12 A0")
                            CheckHexOutput = False
                        End If
                    End If
                Next
            End If
        Next
        If CheckHexOutput = False Then
            cmdStart.Enabled = True
            cmdStop.Enabled = False
        End If

        Exit Function

ErrorHandler:
        LogError("An error occurred in CheckHexOutput, " & Err.Description, Err.Number)
        ' A runtime error makes the function return True, the same result as valid input.
        CheckHexOutput = True
    End Function

    ''' <summary>
    ''' Writes each port's five fields, then the grid rows, to the "bss"/"settings" section;
    ''' LoadSettings reads back exactly this layout.
    ''' </summary>
    Private Sub SaveSettings()

        'save serial settings
        SaveSetting("bss", "settings", "serin_port", SerSettings.PortIn)
        SaveSetting("bss", "settings", "serin_baud", SerSettings.BaudIn)
        SaveSetting("bss", "settings", "serin_bits", SerSettings.BitsIn)
        SaveSetting("bss", "settings", "serin_parity", SerSettings.ParityIn)
        SaveSetting("bss", "settings", "serin_stop", SerSettings.StopIn)
        SaveSetting("bss", "settings", "serout_port", SerSettings.PortOut)
        SaveSetting("bss", "settings", "serout_baud", SerSettings.BaudOut)
        SaveSetting("bss", "settings", "serout_bits", SerSettings.BitsOut)
        SaveSetting("bss", "settings", "serout_parity", SerSettings.ParityOut)
        SaveSetting("bss", "settings", "serout_stop", SerSettings.StopOut)
        SaveSetting("bss", "settings", "serout_port2", SerSettings.PortOut2)
        SaveSetting("bss", "settings", "serout_baud2", SerSettings.BaudOut2)
        SaveSetting("bss", "settings", "serout_bits2", SerSettings.BitsOut2)
        SaveSetting("bss", "settings", "serout_parity2", SerSettings.ParityOut2)
        SaveSetting("bss", "settings", "serout_stop2", SerSettings.StopOut2)

        'get the Rows in table
        Dim b As Integer = 0
        Dim c As Integer = 0
        ' Saved rows are renumbered with c, skipping rows with no input command. The index stays
        ' gapless because LoadSettings stops at the first index where both In and Out are empty.
        ' A cleared cell is saved empty, and index c is emptied after the last row, so rows
        ' deleted since the last save do not load again.
        For b = 0 To DG1.RowCount - 1
            Application.DoEvents()
            ' With Option Strict Off, an empty cell compares equal to "", so both empty and blank
            ' input cells are skipped.
            If DG1.Item(0, b).Value <> "" Then
                SaveSetting("bss", "settings", "ser_In_cmd" & c, DG1.Item(0, b).Value)
                If DG1.Item(1, b).Value <> "" Then
                    SaveSetting("bss", "settings", "ser_Out_cmd" & c, DG1.Item(1, b).Value)
                Else
                    SaveSetting("bss", "settings", "ser_Out_cmd" & c, "")
                End If
                If DG1.Item(2, b).Value <> "" Then
                    SaveSetting("bss", "settings", "ser_Out2_cmd" & c, DG1.Item(2, b).Value)
                Else
                    SaveSetting("bss", "settings", "ser_Out2_cmd" & c, "")
                End If
                If DG1.Item(3, b).Value <> "" Then
                    SaveSetting("bss", "settings", "ser_Out3_cmd" & c, DG1.Item(3, b).Value)
                Else
                    SaveSetting("bss", "settings", "ser_Out3_cmd" & c, "")
                End If
                c = c + 1
            End If
        Next
        ' Only the In and Out keys are emptied at index c, which is enough to stop LoadSettings
        ' there; the Out2 and Out3 keys at that index keep their old values.
        SaveSetting("bss", "settings", "ser_In_cmd" & c, "")
        SaveSetting("bss", "settings", "ser_Out_cmd" & c, "")
        ' Clears the flag so the close prompt does not ask again.
        bNeedsSaving = False

    End Sub

    Private Sub LoadSettings()

        ' Any failing step is skipped and loading goes on.
        On Error Resume Next

        Dim i As Integer = 0

        ' The serial settings are loaded first, since ConvertOldData saves them with its rows.
        SerSettings.PortIn = GetSetting("bss", "settings", "serin_port", "")
        SerSettings.BaudIn = GetSetting("bss", "settings", "serin_baud", "")
        SerSettings.BitsIn = GetSetting("bss", "settings", "serin_bits", "")
        SerSettings.ParityIn = GetSetting("bss", "settings", "serin_parity", "")
        SerSettings.StopIn = GetSetting("bss", "settings", "serin_stop", "")
        SerSettings.PortOut = GetSetting("bss", "settings", "serout_port", "")
        SerSettings.BaudOut = GetSetting("bss", "settings", "serout_baud", "")
        SerSettings.BitsOut = GetSetting("bss", "settings", "serout_bits", "")
        SerSettings.ParityOut = GetSetting("bss", "settings", "serout_parity", "")
        SerSettings.StopOut = GetSetting("bss", "settings", "serout_stop", "")
        SerSettings.PortOut2 = GetSetting("bss", "settings", "serout_port2", "")
        SerSettings.BaudOut2 = GetSetting("bss", "settings", "serout_baud2", "")
        SerSettings.BitsOut2 = GetSetting("bss", "settings", "serout_bits2", "")
        SerSettings.ParityOut2 = GetSetting("bss", "settings", "serout_parity2", "")
        SerSettings.StopOut2 = GetSetting("bss", "settings", "serout_stop2", "")

        ' The "upgrades" marker makes the conversion run only while that key is empty; it is
        ' written once the conversion returns.
        If GetSetting("bss", "upgrades", "oldtextboxs", "") = "" Then
            ConvertOldData()
            SaveSetting("bss", "upgrades", "oldtextboxs", "DONE")
        End If


        ' ConvertOldData leaves its rows in the grid after saving them, so the grid is cleared and
        ' refilled from the saved keys; without this they would appear twice.
        DG1.Rows.Clear()

        ' Reads index 0, 1, 2 and so on until In and Out are both empty at one index. If
        ' ser_In_cmd2 and ser_Out_cmd2 are empty, only rows 0 and 1 load, even if later indexes
        ' hold data.
        Do Until GetSetting("bss", "settings", "ser_In_cmd" & i, "") = "" And GetSetting("bss", "settings", "ser_Out_cmd" & i, "") = ""
            DG1.Rows.Add(GetSetting("bss", "settings", "ser_In_cmd" & i, ""), GetSetting("bss", "settings", "ser_Out_cmd" & i, ""), GetSetting("bss", "settings", "ser_Out2_cmd" & i, ""), GetSetting("bss", "settings", "ser_Out3_cmd" & i, ""))
            i = i + 1
            Application.DoEvents()
        Loop
        bNeedsSaving = False

        ' The key holds Boolean text written by chkAuto_CheckedChanged. When it is missing, ""
        ' cannot convert to Boolean and the error is skipped, so the box keeps its state. A change
        ' here raises CheckedChanged, which writes the key again and calls autoStart.
        chkAuto.Checked = GetSetting("bss", "settings", "autostart", "")

    End Sub

    ''' <summary>
    ''' Offers to save only when grid edits are pending, then closes the ports. End stops the whole
    ''' program at once, so nothing after it in this handler runs.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo ErrorHandler
        If bNeedsSaving = True Then
            Dim s As MsgBoxResult
            s = MsgBox("Do you wish to save changed table data?", MsgBoxStyle.YesNo)
            If s = MsgBoxResult.Yes Then
                SaveSettings()
            End If
        End If

        SerialClose()
        End
        Exit Sub
ErrorHandler:
        ' The error path also ends the program.
        LogError("Error occured whilst closing form", Err.Number)
        End
    End Sub


#End Region

#Region "tips & tricks and other junk"

    ''' <summary>
    ''' Copies the twenty numbered keys of the older layout into the grid, serout_cmdN into the
    ''' first column and serin_cmdN into the second, then saves them in the row layout. SaveSettings
    ''' drops any pair whose first value is empty. Resume Next lets one failed row be skipped while
    ''' the rest are still copied.
    ''' </summary>
    Private Sub ConvertOldData()

        On Error GoTo ErrorHandler

        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd1", ""), GetSetting("bss", "settings", "serin_cmd1", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd2", ""), GetSetting("bss", "settings", "serin_cmd2", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd3", ""), GetSetting("bss", "settings", "serin_cmd3", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd4", ""), GetSetting("bss", "settings", "serin_cmd4", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd5", ""), GetSetting("bss", "settings", "serin_cmd5", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd6", ""), GetSetting("bss", "settings", "serin_cmd6", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd7", ""), GetSetting("bss", "settings", "serin_cmd7", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd8", ""), GetSetting("bss", "settings", "serin_cmd8", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd9", ""), GetSetting("bss", "settings", "serin_cmd9", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd10", ""), GetSetting("bss", "settings", "serin_cmd10", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd11", ""), GetSetting("bss", "settings", "serin_cmd11", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd12", ""), GetSetting("bss", "settings", "serin_cmd12", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd13", ""), GetSetting("bss", "settings", "serin_cmd13", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd14", ""), GetSetting("bss", "settings", "serin_cmd14", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd15", ""), GetSetting("bss", "settings", "serin_cmd15", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd16", ""), GetSetting("bss", "settings", "serin_cmd16", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd17", ""), GetSetting("bss", "settings", "serin_cmd17", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd18", ""), GetSetting("bss", "settings", "serin_cmd18", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd19", ""), GetSetting("bss", "settings", "serin_cmd19", ""))
        DG1.Rows.Add(GetSetting("bss", "settings", "serout_cmd20", ""), GetSetting("bss", "settings", "serin_cmd20", ""))

        SaveSettings()
        Exit Sub

ErrorHandler:
        LogError("Error whilst converting old config file... data may be missing", Err.Number)
        Resume Next
    End Sub

    Private Sub cmdSerSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSerSettings.Click
        ' Show opens the dialog without blocking, so relaying and editing go on while it is open.
        Dialog1.Show()
    End Sub

    Private Sub DG1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DG1.CellValueChanged
        ' Any cell edit marks the table as changed for the close prompt.
        bNeedsSaving = True
    End Sub

    Private Sub DG1_RowHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DG1.RowHeaderMouseDoubleClick
        ' Sends the row's two outputs straight away, without the input command being received.
        SendSerialHex(DG1.Item(1, e.RowIndex).Value, "A")
        SendSerialHex(DG1.Item(2, e.RowIndex).Value, "B")
    End Sub

    Private Sub chkAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuto.CheckedChanged
        ' Checked is stored as Boolean text, which LoadSettings converts back.
        SaveSetting("bss", "settings", "autostart", chkAuto.Checked)
        If chkAuto.Checked = True Then
            autoStart(True)
        Else
            autoStart(False)
        End If
    End Sub

    Private Sub txtTest_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTest.Leave
        On Error Resume Next
        ' Hands the typed text to tBuffer with bNoConversion set; clearing the box stops the same
        ' text from being handed over again on the next leave.
        If txtTest.Text <> "" Then
            'user entered some test data, let's go dude
            bNoConversion = True
            tBuffer = txtTest.Text
            txtTest.Text = ""
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Turns each two-character hex pair into one character: "41" gives Val("&amp;h41") = 65 and
    ''' Chr(65) = "A". An odd length leaves a one-digit last pair, and empty input returns "".
    ''' </summary>
    Function hex2ascii(ByVal hextext As String) As String
        Dim Hex, xOut As String
        xOut = ""
        Dim r As Integer
        For r = 1 To Len(hextext) Step 2
            Hex = Mid(hextext, r, 2)
            xOut = xOut + Chr(Val("&h" + Hex))
        Next r
        Return xOut
    End Function

#End Region

End Class
