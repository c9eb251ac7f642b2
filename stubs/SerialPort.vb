' STAND-IN, not the real port: the serial line with one 7065D module on it, for machines that have
' neither. Mono's SerialPort can't open a pseudo-terminal and never raises DataReceived, so with
' -p:Stubs=true this class of the root namespace takes the place of System.IO.Ports.SerialPort in
' frmMain and Comm. It offers COM1 only. The module sits at address 01; its inputs start from the
' environment variable DIO_INPUTS (one hex digit, bit n = input n on) and a test may set Inputs.

Public Class SerialPort
    Public Shared Inputs As Byte = Convert.ToByte(If(Environment.GetEnvironmentVariable("DIO_INPUTS"), "0"), 16)
    Public Shared Outputs As Byte

    Public Event DataReceived As SerialDataReceivedEventHandler

    Public Property BaudRate As Integer
    Public Property Parity As Parity
    Public Property DataBits As Integer
    Public Property StopBits As StopBits
    Public Property PortName As String = "COM1"
    Public Property ReadTimeout As Integer
    Public Property WriteTimeout As Integer
    Public ReadOnly Property IsOpen As Boolean

    Private ReadOnly received As New List(Of Byte)

    Public Shared Function GetPortNames() As String()
        Return {"COM1"}
    End Function

    Public Sub Open()
        If IsOpen Then Throw New InvalidOperationException("The port is already open.")
        If PortName <> "COM1" Then Throw New IO.IOException("The port '" & PortName & "' does not exist.")
        _IsOpen = True
    End Sub

    Public Sub Close()
        _IsOpen = False
    End Sub

    Public ReadOnly Property BytesToRead As Integer
        Get
            SyncLock received
                Return received.Count
            End SyncLock
        End Get
    End Property

    Public Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer) As Integer
        SyncLock received
            count = Math.Min(count, received.Count)
            received.CopyTo(0, buffer, offset, count)
            received.RemoveRange(0, count)
        End SyncLock
        Return count
    End Function

    ''' <summary>The module answers a few milliseconds later on another thread, never inside Write.</summary>
    Public Sub Write(ByVal strText As String)
        If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
        Dim strReply As String = Answer(strText)
        If strReply Is Nothing Then Exit Sub
        Threading.ThreadPool.QueueUserWorkItem(
            Sub()
                Threading.Thread.Sleep(5)
                If Not IsOpen Then Exit Sub
                SyncLock received
                    received.AddRange(Text.Encoding.ASCII.GetBytes(strReply & CheckSum(strReply) & vbCr))
                End SyncLock
                RaiseEvent DataReceived(Me, Nothing)
            End Sub)
    End Sub

    ''' <summary>The module's reply to one frame, without checksum; Nothing where it stays silent.</summary>
    Private Shared Function Answer(ByVal strFrame As String) As String
        Dim strCmd As String = PickPure_DIO_Package(strFrame)
        If strCmd.Length < 3 OrElse strCmd.Substring(1, 2) <> "01" Then Return Nothing
        If strCmd = "$016" Then Return "!" & Outputs.ToString("X2") & (Inputs Xor &HF).ToString("X2") & "00"
        If strCmd.Length = 5 AndAlso strCmd(0) = "@" AndAlso CheckTwoHexChars(strCmd.Substring(3)) Then
            Outputs = TwoHexCharsToByte(strCmd.Substring(3), False) And &H1F
            Return ">"
        End If
        If strCmd.Length = 7 AndAlso strCmd.Substring(0, 4) = "#011" AndAlso "01234".Contains(strCmd(4)) Then
            Dim bBit As Byte = 1 << Val(strCmd(4))
            If strCmd.Substring(5) = "01" Then Outputs = Outputs Or bBit : Return ">"
            If strCmd.Substring(5) = "00" Then Outputs = Outputs And Not bBit : Return ">"
        End If
        Return "?01"
    End Function
End Class
