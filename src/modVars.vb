Imports Microsoft.Win32
Module modVars
    Public bConnected As Boolean
    Public sBuffer As String
    Public hBuffer As String
    Public tBuffer As String
    Public Diagnostics As Boolean
    Public SerSettings As SerSetting
    Public bNeedsSaving As Boolean
    Public bNoConversion As Boolean
    
    ''' <summary>
    ''' Waits for the given number of milliseconds. The argument is passed ByRef but is never
    ''' changed.
    ''' </summary>
    Public Sub Wait(ByRef waittimeMS As Long)
        System.Threading.Thread.Sleep(CInt(waittimeMS))
    End Sub
    
    ''' <summary>
    ''' Waits for a number of seconds and keeps the UI responsive. Timer counts seconds since
    ''' midnight, so the wait ends early near midnight rather than spanning the reset to 0.
    ''' </summary>
    Public Sub Wait2(ByRef waittime As Long)
        On Error Resume Next


        Dim tTimer As Double
        tTimer = Timer
        While Timer < tTimer + waittime
            If Timer > 86395 Or Timer = 0 Then Exit Sub
            Application.DoEvents()
        End While
    End Sub

    Public Function IsEven(Number As Long) As Boolean
        If Number Mod 2 = 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Nothing is written while Diagnostics is on. The file is opened and closed on each call, so
    ''' it is not held open between calls.
    ''' </summary>
    Public Sub LogError(ByVal Desc As String, ByVal iErrNo As Long)
        If Diagnostics = True Then
            Exit Sub
        End If

        FileOpen(1, IO.Path.Combine(Application.StartupPath, "srErrorLog.txt"), OpenMode.Append)
        Print(1, TimeOfDay & " " & Desc & " EN: " & iErrNo & vbCrLf)
        FileClose(1)
    End Sub
    Public Sub autoStart(bAutoStart As Boolean)
        Dim objRegkey As RegistryKey

        ' Writing under HKLM needs administrator rights. Opening the key for writing throws when
        ' access is denied.
        objRegkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        If bAutoStart Then
            objRegkey.SetValue("baseSerialRelay", Application.ExecutablePath)
        Else
            ' Turning autostart off keeps the Run value and only changes its data, to the program's
            ' folder, which starts nothing.
            objRegkey.SetValue("baseSerialRelay", Application.StartupPath)
        End If
        objRegkey.Close()

    End Sub

    Public Sub tLog(Message As String)
        With frmMain.Text1
            ' Putting the selection at the end and setting SelectedText appends the message and
            ' leaves the caret at the end.
            .SelectionStart = .Text.Length
            .SelectedText = vbCrLf & Message
        End With

    End Sub

    Structure SerSetting
        Public PortIn As String        'serial port settings
        Public BaudIn As String      'the serial port baud rate
        Public BitsIn As String      'the number of bits
        Public ParityIn As String    'parity
        Public StopIn As String      ' stop bits

        Public PortOut As String        'serial port settings
        Public BaudOut As String      'the serial port baud rate
        Public BitsOut As String      'the number of bits
        Public ParityOut As String    'parity
        Public StopOut As String      ' stop bits

        Public PortOut2 As String        'serial port settings
        Public BaudOut2 As String      'the serial port baud rate
        Public BitsOut2 As String      'the number of bits
        Public ParityOut2 As String    'parity
        Public StopOut2 As String      ' stop bits

        ''' <summary>
        ''' NoSerial skips all port access. NoSerialOut skips only the output ports.
        ''' </summary>
        Public NoSerial As Boolean
        Public NoSerialOut As Boolean

    End Structure

End Module
