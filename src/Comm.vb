''' <summary>
''' The serial line and the module's frames: a frame is the command, two upper-case hex characters
''' of checksum (the sum of the character codes before it, modulo 256) and a carriage return.
''' </summary>
Module Comm
    ''' <summary>Opens the port with nTimeout ms for reads and writes; -1 when it can't be opened, else 0.</summary>
    Public Function OpenPort(ByVal port As SerialPort, ByVal nTimeout As Integer) As Integer
        Try
            port.ReadTimeout = nTimeout
            port.WriteTimeout = nTimeout
            port.Open()
            Return 0
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Sub ClosePort(ByVal port As SerialPort)
        If port.IsOpen Then port.Close()
    End Sub

    Public Sub AddPortNameToComboBox(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.AddRange(SerialPort.GetPortNames())
    End Sub

    Public Function CheckSum(ByVal strData As String) As String
        Dim nSum As Integer = 0
        For Each c As Char In strData
            nSum += AscW(c)
        Next
        Return (nSum Mod 256).ToString("X2")
    End Function

    ''' <summary>Sends the command with its checksum and a carriage return on frmMain's port and returns the frame without the carriage return.</summary>
    Public Function Send_DIO_Data(ByVal strCommand As String) As String
        Dim strFrame As String = strCommand & CheckSum(strCommand)
        frmMain.comPort.Write(strFrame & vbCr)
        Return strFrame
    End Function

    ''' <summary>The frame without checksum and carriage return; "" when it is unterminated, too short or its checksum is wrong.</summary>
    Public Function PickPure_DIO_Package(ByVal strData As String) As String
        If strData.Length < 4 OrElse Not strData.EndsWith(vbCr) Then Return ""
        Dim strPure As String = strData.Substring(0, strData.Length - 3)
        If CheckSum(strPure) <> strData.Substring(strData.Length - 3, 2) Then Return ""
        Return strPure
    End Function

    ''' <summary>Every byte waiting on the port, as two upper-case hex characters a byte.</summary>
    Public Function ReadHexChars(ByVal port As SerialPort) As String
        Dim buffer(port.BytesToRead - 1) As Byte
        port.Read(buffer, 0, buffer.Length)
        Return BitConverter.ToString(buffer).Replace("-", "")
    End Function

    Public Function HexCharsToString(ByVal strHexChars As String) As String
        Dim strData As String = ""
        For i As Integer = 0 To strHexChars.Length - 2 Step 2
            strData &= ChrW(TwoHexCharsToByte(strHexChars.Substring(i, 2), False))
        Next
        Return strData
    End Function

    ''' <summary>Two hex characters to a byte; bInvert returns its complement.</summary>
    Public Function TwoHexCharsToByte(ByVal strHexChars As String, ByVal bInvert As Boolean) As Byte
        Dim b As Byte = Convert.ToByte(strHexChars, 16)
        Return If(bInvert, Not b, b)
    End Function

    Public Function CheckTwoHexChars(ByVal strData As String) As Boolean
        Return strData.Length = 2 AndAlso Uri.IsHexDigit(strData(0)) AndAlso Uri.IsHexDigit(strData(1))
    End Function

    Public Function CheckByteBit(ByVal b As Byte, ByVal nBit As Integer) As Boolean
        Return (b And (1 << nBit)) <> 0
    End Function

    ''' <summary>The number typed, or 0 when the text is not one.</summary>
    Public Function ParseInteger(ByVal strText As String) As Integer
        Dim n As Integer
        Integer.TryParse(strText, n)
        Return n
    End Function

    Public Function InsertCharToString(ByVal strData As String, ByVal ch As Char) As String
        Return String.Join(Of Char)(ch, strData)
    End Function
End Module
