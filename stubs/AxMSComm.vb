' Stand-in for the MSComm serial-port ActiveX control (AxMSCommLib.AxMSComm and
' MSCommLib.HandshakeConstants), which can't be had here. Port N is the device file COM<N> in the
' folder named by the environment variable MSCOMM_DIR. Mono's SerialPort can't open a
' pseudo-terminal, so the device is opened, read and written through the C library, without
' blocking.
Namespace MSCommLib
    Public Enum HandshakeConstants
        comNone = 0
    End Enum
End Namespace

Namespace AxMSCommLib
    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        Private Declare Function posix_open Lib "libc" Alias "open" (ByVal path As String, ByVal flags As Integer) As Integer
        Private Declare Function posix_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
        Private Declare Function posix_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
        Private Declare Function posix_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
        Private Const O_RDWR_NOCTTY_NONBLOCK As Integer = &H2 Or &H100 Or &H800

        Public OcxState As AxHost.State
        Public CommPort As Short
        ' "baud,parity,bits,stop", for example "9600,N,8,1".
        Public Settings As String = "9600,N,8,1"
        ' The most characters one read of Input returns; 0 returns all that has arrived.
        Public InputLen As Short
        Public Handshaking As MSCommLib.HandshakeConstants
        Public NullDiscard As Boolean

        Private portHandle As Integer = -1
        ' The code page that VB's Chr and Asc use, so each character stands for the byte it was made from.
        Private ReadOnly ansi As System.Text.Encoding = System.Text.Encoding.GetEncoding(System.Globalization.CultureInfo.CurrentCulture.TextInfo.ANSICodePage)

        Public Property PortOpen As Boolean
            Get
                Return portHandle >= 0
            End Get
            Set(ByVal value As Boolean)
                If value = PortOpen Then Return
                If value Then
                    Dim parts As String() = Settings.Split(","c)
                    If parts.Length <> 4 OrElse Not IsNumeric(parts(0)) OrElse Not parts(1) Like "[NEOMSneoms]" _
                      OrElse Not parts(2) Like "[4-8]" OrElse Array.IndexOf(New String() {"1", "1.5", "2"}, parts(3)) < 0 Then
                        Throw New ArgumentException("Invalid Settings: " & Settings)
                    End If
                    Dim path As String = System.IO.Path.Combine(Environment.GetEnvironmentVariable("MSCOMM_DIR"), "COM" & CommPort)
                    portHandle = posix_open(path, O_RDWR_NOCTTY_NONBLOCK)
                    If portHandle < 0 Then Throw New System.IO.IOException("The port can't be opened: " & path)
                Else
                    posix_close(portHandle)
                    portHandle = -1
                End If
            End Set
        End Property

        ' Reads what has arrived since the last read, "" when nothing has.
        Public ReadOnly Property Input As String
            Get
                Dim received As New System.Collections.Generic.List(Of Byte)
                Dim buffer(0) As Byte
                Do While (InputLen = 0 OrElse received.Count < InputLen) AndAlso posix_read(portHandle, buffer, New IntPtr(1)).ToInt32() = 1
                    If Not (NullDiscard AndAlso buffer(0) = 0) Then received.Add(buffer(0))
                Loop
                Return ansi.GetString(received.ToArray())
            End Get
        End Property

        Public WriteOnly Property Output As String
            Set(ByVal value As String)
                Dim bytes As Byte() = ansi.GetBytes(value)
                If posix_write(portHandle, bytes, New IntPtr(bytes.Length)).ToInt64() <> bytes.Length Then
                    Throw New System.IO.IOException("The port can't be written")
                End If
            End Set
        End Property

        ' Only 0 is set: it throws away what has arrived.
        Public WriteOnly Property InBufferCount As Short
            Set(ByVal value As Short)
                Dim buffer(255) As Byte
                Do While posix_read(portHandle, buffer, New IntPtr(buffer.Length)).ToInt32() > 0
                Loop
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
