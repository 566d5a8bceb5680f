''' <summary>
''' Opens, reads, writes and closes three MSComm controls on the main form: one input port and two
''' output ports, each configured from the shared SerSettings structure. The open functions must
''' succeed before reads or sends reach a real port. When SerSettings.NoSerial is set, every port
''' call is skipped. Received text comes either from the pending tBuffer string or from the input
''' port, and is passed on to the module-level sBuffer and hBuffer strings and to frmMain.Text1.
''' Failures are written through LogError, and a failed open also puts the Start and Stop buttons
''' back to their idle state.
''' </summary>
Module modSerial

    Public Function OpenSerialIn() As Boolean
        On Error GoTo errHandler

        If SerSettings.NoSerial Then
            Return True
        End If
        ' Closing an already open port first lets new CommPort and Settings values take effect
        ' when the function is called again.
        If frmMain.MSCommIn.PortOpen Then
            frmMain.MSCommIn.PortOpen = False
        End If
        frmMain.MSCommIn.CommPort = SerSettings.PortIn
        ' Settings takes the MSComm form "baud,parity,bits,stop", for example "9600,n,8,1", so
        ' every SerSetting field is kept as a string.
        frmMain.MSCommIn.Settings = SerSettings.BaudIn & "," & SerSettings.ParityIn & "," & SerSettings.BitsIn & "," & SerSettings.StopIn
        ' An InputLen of 0 makes each read of Input return the whole receive buffer, which
        ' ReadSerial and ReadSerial2 rely on.
        frmMain.MSCommIn.InputLen = 0
        frmMain.MSCommIn.Handshaking = MSCommLib.HandshakeConstants.comNone
        frmMain.MSCommIn.NullDiscard = True
        frmMain.MSCommIn.PortOpen = True
        ' Clearing the buffer right after opening drops anything received before the port was set
        ' up.
        frmMain.MSCommIn.InBufferCount = 0
        Return True

errHandler:

        frmMain.cmdStart.Enabled = True
        frmMain.cmdStop.Enabled = False

        MsgBox("There may be a problem with the incomming port settings, check and try again")
        LogError("Error in OpenSerialIn with parameters : " & SerSettings.BaudIn & "," & SerSettings.ParityIn & "," & SerSettings.BitsIn & "," & SerSettings.StopIn, Err.Number)
        ' In diagnostics mode a failed open still returns True, so the program carries on without
        ' a working input port.
        If Diagnostics Then
            LogError("Diagnostics override, com port is not really open", 1)
            Return True
        Else
            Return False
        End If


    End Function
    Public Function OpenSerialOut() As Boolean
        On Error GoTo errHandler

        ' Either flag skips the output port and reports success.
        If SerSettings.NoSerial Or SerSettings.NoSerialOut Then
            Return True
        End If
        If frmMain.MSCommOut.PortOpen Then
            frmMain.MSCommOut.PortOpen = False
        End If
        frmMain.MSCommOut.CommPort = SerSettings.PortOut
        frmMain.MSCommOut.Settings = SerSettings.BaudOut & "," & SerSettings.ParityOut & "," & SerSettings.BitsOut & "," & SerSettings.StopOut
        frmMain.MSCommOut.InputLen = 1
        frmMain.MSCommOut.PortOpen = True
        frmMain.MSCommOut.InBufferCount = 0
        Return True

errHandler:
        frmMain.cmdStart.Enabled = True
        frmMain.cmdStop.Enabled = False
        MsgBox("There may be a problem with the outgoing port settings, check and try again")
        LogError("Error in OpenSerialOut with parameters : " & SerSettings.BaudOut & "," & SerSettings.ParityOut & "," & SerSettings.BitsOut & "," & SerSettings.StopOut, Err.Number)
        Return False


    End Function
    Public Function OpenSerialOut2() As Boolean
        On Error GoTo errHandler

        If SerSettings.NoSerial Or SerSettings.NoSerialOut Then
            Return True
        End If
        If frmMain.MSCommOut2.PortOpen Then
            frmMain.MSCommOut2.PortOpen = False
        End If
        ' This follows OpenSerialOut but uses the *Out2 settings and the second output control.
        frmMain.MSCommOut2.CommPort = SerSettings.PortOut2
        frmMain.MSCommOut2.Settings = SerSettings.BaudOut2 & "," & SerSettings.ParityOut2 & "," & SerSettings.BitsOut2 & "," & SerSettings.StopOut2
        frmMain.MSCommOut2.InputLen = 1
        frmMain.MSCommOut2.PortOpen = True
        frmMain.MSCommOut2.InBufferCount = 0
        Return True

        'write the error to the error log
errHandler:
        frmMain.cmdStart.Enabled = True
        frmMain.cmdStop.Enabled = False
        MsgBox("There may be a problem with the outgoing port 2 settings, check and try again")
        LogError("Error in OpenSerialOut with parameters : " & SerSettings.BaudOut2 & "," & SerSettings.ParityOut2 & "," & SerSettings.BitsOut2 & "," & SerSettings.StopOut2, Err.Number)

        Return False


    End Function

    Public Sub SendSerialText(ByVal sData As String)

        On Error GoTo errHandler

        If Len(sData) > 0 Then
            ' A CRLF is added after each non-empty line; Wait(0) is a zero-length sleep.
            frmMain.MSCommOut.Output = sData & vbCrLf
            Wait(0)
        End If
        Return
        'write the error to the error log
errHandler:
        LogError("An error occurred in SendSerialText, data may not have been sent, data is : " & sData, Err.Number)

    End Sub
    Public Sub SendSerialHex(ByVal sData As String, ByVal cPort As String)
        On Error GoTo errHandler
        Dim aSplit(0) As Object
        Dim i As Integer
        Dim dSend As String = ""
        Dim oData As String = ""

        ' Input is expected as two-digit hex pairs separated by single spaces, such as "41 42".
        If Len(sData) = 0 Or sData = " " Then Return
        oData = sData
        ' The appended text puts a space after the last pair, so that pair is also split out by
        ' the loop below.
        sData = sData & " 0D"

        ' Each space at position i takes the two characters before it. For "41 42 0D", the spaces
        ' at 3 and 6 give "41" and "42"; aSplit(0) stays unused.
        For i = 2 To Len(sData)
            Application.DoEvents()
            If Mid(sData, i, 1) = " " Then
                ReDim Preserve aSplit(UBound(aSplit) + 1)
                aSplit(UBound(aSplit)) = Mid(sData, i - 2, 2)
            End If
        Next i
        For i = 1 To UBound(aSplit)
            ' The "&H" prefix makes Chr read the pair as hex, so "41" becomes character 65.
            If Chr("&H" & aSplit(i).ToString) = Chr(0) Then
                dSend = dSend & Chr(0)
            Else
                dSend = dSend & Chr("&H" & aSplit(i).ToString)
            End If
        Next i

        If SerSettings.NoSerial = False Then
            ' A port of "b" or "B" sends to the second output; any other value sends to the first.
            If UCase(cPort) = "B" Then
                frmMain.MSCommOut2.Output = dSend
            Else
                'NOTE: not often used but extra func for output(serout) sending to another device on a different port for additional commands
                frmMain.MSCommOut.Output = dSend
                Wait(0)
            End If

        End If
        ' The original hex text is logged even when NoSerial stops the send.
        tLog(vbCrLf & "Sent: " & oData & vbCrLf)
        Return
        'write the error to the error log
errHandler:
        LogError("An error occurred in SendSerialHex, data may not have been sent, data is: " & oData, Err.Number)
        ' Resume Next continues after the failing statement, so one bad pair does not stop the
        ' remaining steps.
        Resume Next

    End Sub

    Public Function ReadSerial() As Boolean

        On Error GoTo errHandler
        Dim a, i As Integer
        Dim fData As Object
        With frmMain.MSCommIn
            ' Text waiting in tBuffer is read first and then cleared, and the port is only read
            ' when tBuffer is empty.
            If tBuffer <> "" Then
                fData = tBuffer
                tBuffer = ""
            Else
                fData = .Input
            End If
            If fData <> "" Then
                frmMain.Text1.Text = frmMain.Text1.Text & fData & vbCrLf
                For i = 1 To Len(fData)
                    a = Asc(Mid(fData, i, 1))
                    ' Hex() does not pad its result. A carriage return adds "D" to sBuffer, while
                    ' a printable "A" adds "A41": the character followed by its code.
                    If a < 32 Or a > 126 Then
                        sBuffer = sBuffer & Hex(a)
                        hBuffer = hBuffer & Hex(a)
                        frmMain.Text1.Text = frmMain.Text1.Text & Hex(a)
                    Else
                        sBuffer = sBuffer & Chr(a)
                        frmMain.Text1.Text = frmMain.Text1.Text & Chr(a)
                        sBuffer = sBuffer & Hex(a)
                        hBuffer = hBuffer & Hex(a)
                        frmMain.Text1.Text = frmMain.Text1.Text & Hex(a)

                    End If


                Next
            End If

        End With
        Return True

        'write the error to the error log
errHandler:

        LogError("An error occurred whilst reading serial data, data is : " & fData, Err.Number)

        Return False


    End Function
    Public Function ReadSerial2() As Boolean
        ' With Resume Next, a failing statement is skipped and the function still returns True.
        On Error Resume Next
        Dim fData As Object = ""
        Dim i As Integer
        Dim data As Byte() = Nothing

        If SerSettings.NoSerial = False Then
            With frmMain.MSCommIn
                If tBuffer <> "" Then
                    fData = tBuffer
                    tBuffer = ""
                Else
                    fData = .Input
                End If
            End With
        Else
            ' With no serial port, only text injected through tBuffer is processed.
            If tBuffer <> "" Then
                fData = tBuffer
                tBuffer = ""
            End If
        End If

        Dim myData As New System.Text.StringBuilder

        data = System.Text.Encoding.ASCII.GetBytes(fData)

        For i = 0 To data.Length - 1
            ' Each byte becomes unpadded lowercase hex plus a space, so "A" followed by CR gives
            ' "41 d ".
            myData.Append(data(i).ToString("x") & " ")
        Next

        If fData <> "" Then
            ' With bNoConversion set, the raw text goes to the display and hBuffer instead of the
            ' hex form.
            If bNoConversion = False Then
                frmMain.Text1.Text = frmMain.Text1.Text & vbCrLf & myData.ToString & vbCrLf
                hBuffer = hBuffer & myData.ToString
                ' sBuffer is replaced with the latest read, while hBuffer keeps adding to its
                ' earlier contents.
                sBuffer = fData
            Else
                frmMain.Text1.Text = frmMain.Text1.Text & vbCrLf & fData & vbCrLf
                hBuffer = hBuffer & fData
                sBuffer = fData
            End If

        End If
        Return True

        'write the error to the error log
errHandler:
        LogError("An error occurred whilst reading serial data, data is : " & fData, Err.Number)

        Return False


    End Function

    Public Sub SerialClose()
        On Error Resume Next


        ' Each port is closed only if open, and Resume Next ignores any close error.
        If SerSettings.NoSerial = False Then
            If frmMain.MSCommIn.PortOpen Then
                frmMain.MSCommIn.PortOpen = False
            End If

            If frmMain.MSCommOut.PortOpen Then
                frmMain.MSCommOut.PortOpen = False
            End If

            If frmMain.MSCommOut2.PortOpen Then
                frmMain.MSCommOut2.PortOpen = False
            End If

        End If

    End Sub

End Module
