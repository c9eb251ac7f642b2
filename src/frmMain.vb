' Drives a serial digital I/O module from a form. The Open button configures and opens comPort,
' and each test button sets nTestStatus and starts timer_Test, whose ticks send command strings
' built from strID. Received data is marshalled to the UI thread into ProcessCOM, which appends
' hex characters to a shared buffer until it ends in "0D" or timer_Port runs out after the read
' delay. PreparePackage then passes the decoded text to ProcessData, which uses the same
' nTestStatus to update the input and output lamps and sometimes send a follow-up command.
Imports System.IO.Ports


Public Class frmMain
    Delegate Sub DelegateComm()
    Public WithEvents comPort As New SerialPort
    ''' <summary>
    ''' Created once and bound to ProcessCOM; comPort_DataReceived passes it to Invoke so that
    ''' buffer handling and control updates run on the UI thread.
    ''' </summary>
    Dim dComm As New DelegateComm(AddressOf ProcessCOM)




    ''' <summary>
    ''' Handles the text of one received package. Only a reply whose clean part starts with "!"
    ''' carries status. In the module test that reply also mirrors the inputs onto the outputs. In
    ''' the point and flash tests, a "&gt;" reply is answered with a "$" status request so the lamps
    ''' catch up.
    ''' </summary>
    Private Sub ProcessData(ByVal strData As String)
        txtReceive.Text = InsertCharToString(strData, " "c)
        strPureData = PickPure_DIO_Package(strData)
        ' An empty result from PickPure_DIO_Package ends processing here, which also keeps
        ' Substring(0, 1) below from failing on empty text.
        If strPureData = "" Then Exit Sub

        Select Case nTestStatus
            Case TestStatus.SingleModule
                If strPureData.Substring(0, 1) = "!" Then
                    bInputStatus = GetInputByte(strPureData)
                    DisplayInput(bInputStatus)
                    bOutputStatus = GetOutputByte(strPureData)
                    DisplayOutput(bOutputStatus)

                    ' Outputs 0-3 already match the four inputs, so nothing is written on this
                    ' poll.
                    If (bOutputStatus And &HF) = bInputStatus Then
                        Exit Sub
                    End If

                    ' Keeps output bit 4 and copies the inputs into bits 0-3. For example, output
                    ' 0x13 and input 0x05 give 0x15, which is sent as "@" & strID & "15".
                    Dim by As Byte = (bOutputStatus And &H10) Or bInputStatus
                    strCommand = "@" & strID & by.ToString("X2")
                    Dim strResult As String = Send_DIO_Data(strCommand)
                    txtSend.Text = InsertCharToString(strResult, " "c)
                    txtReceive.Clear()
                End If


            Case TestStatus.Point
                If strPureData.Substring(0, 1) = ">" Then
                    strCommand = "$" & strID & "6"
                    Send_DIO_Data(strCommand)
                End If

                If strPureData.Substring(0, 1) = "!" Then
                    bOutputStatus = GetOutputByte(strPureData)
                    DisplayOutput(bOutputStatus)
                End If

            Case TestStatus.Flash
                If strPureData.Substring(0, 1) = ">" Then
                    strCommand = "$" & strID & "6"
                    Send_DIO_Data(strCommand)
                End If

                If strPureData.Substring(0, 1) = "!" Then
                    bOutputStatus = GetOutputByte(strPureData)
                    DisplayOutput(bOutputStatus)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Fires when no further chunk arrives within the read delay, so a package without a trailing
    ''' "0D" is still processed.
    ''' </summary>
    Private Sub timer_Port_Tick(sender As Object, e As EventArgs) Handles timer_Port.Tick
        timer_Port.Enabled = False
        PreparePackage()
    End Sub


    Private Sub PreparePackage()
        ' Clearing bStart makes the next ProcessCOM call start a fresh buffer instead of appending
        ' to this package.
        bStart = False
        Dim strData As String = HexCharsToString(strReceivedAllHexChars)
        ProcessData(strData)
    End Sub

    ''' <summary>
    ''' Each call stops timer_Port and may restart it, so the read delay always counts from the
    ''' latest chunk.
    ''' </summary>
    Private Sub ProcessCOM()
        timer_Port.Enabled = False

        If bStart = False Then
            strReceivedAllHexChars = ""
            bStart = True
        End If


        Dim strHexChars As String = ReadHexChars(comPort)

        strReceivedAllHexChars &= strHexChars

        ' A trailing "0D", the hex of a carriage return, marks a complete package. Otherwise the
        ' timer waits for more data.
        If strReceivedAllHexChars.EndsWith("0D") Then
            PreparePackage()
        Else
            timer_Port.Enabled = True
        End If
    End Sub

    Private Sub LoadSettings()
        strID = My.Settings.ID
        strPortName = My.Settings.PortName
        nReadDelay = My.Settings.ReadDelay
        nReadInterval = My.Settings.ReadInterval

        txtID.Text = strID
        txtReadInterval.Text = nReadInterval
        txtReadDelay.Text = nReadDelay
        cmbPorts.Text = strPortName
    End Sub

    Private Sub SaveSettings()
        My.Settings.ID = strID
        My.Settings.PortName = strPortName
        My.Settings.ReadDelay = nReadDelay
        My.Settings.ReadInterval = nReadInterval
        My.Settings.Save()
    End Sub

    Private Sub SetOutputImageArray()
        img_out(0) = imgOut0
        img_out(1) = imgOut1
        img_out(2) = imgOut2
        img_out(3) = imgOut3
        img_out(4) = imgOut4
    End Sub

    Private Sub SetInputImageArray()
        img_in(0) = imgIn0
        img_in(1) = imgIn1
        img_in(2) = imgIn2
        img_in(3) = imgIn3
    End Sub

    Private Sub InitializeLamp()
        For nLampID As Integer = 0 To 4
            img_out(nLampID).Image = My.Resources.Back_Little
            ' There are only four input lamps, so index 4 is reset on the output side alone.
            If nLampID < 4 Then img_in(nLampID).Image = My.Resources.Back_Little
        Next
    End Sub

    Private Function GetInputByte(ByVal strData As String) As Byte
        ' Takes characters 3-4 as a byte, inverts it and keeps the low four bits. If they give
        ' 0x0E, Not yields 0xF1 and the mask leaves 0x01, which lights input 0.
        Return Not TwoHexCharsToByte(strData.Substring(3, 2), False) And &HF
    End Function

    Private Function GetOutputByte(ByVal strData As String) As Byte
        Return TwoHexCharsToByte(strData.Substring(1, 2), False)
    End Function

    ''' <summary>
    ''' Lamp 4 shows green, odd lamps yellow and even lamps red; when bBackImage is True, the off
    ''' image is shown instead.
    ''' </summary>
    Private Sub SetOutImgColor(ByVal nOutLamp As Integer, Optional ByVal bBackImage As Boolean = False)
        If bBackImage = True Then
            img_out(nOutLamp).Image = My.Resources.Back_Little
        Else
            If nOutLamp = 4 Then
                img_out(nOutLamp).Image = My.Resources.Green_Little
            Else
                If (nOutLamp Mod 2) <> 0 Then
                    img_out(nOutLamp).Image = My.Resources.Yellow_Little
                Else
                    img_out(nOutLamp).Image = My.Resources.Red_Little
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Bits 0 to 4 of bOutput drive the five output lamps in order.
    ''' </summary>
    Private Sub DisplayOutput(ByVal bOutput As Byte)
        For nLampID As Integer = 0 To 4
            If CheckByteBit(bOutput, nLampID) = True Then
                SetOutImgColor(nLampID)
            Else
                SetOutImgColor(nLampID, True)
            End If
        Next
    End Sub

    Private Sub DisplayInput(ByVal bInput As Byte)
        For nLampID As Integer = 0 To 3
            If CheckByteBit(bInput, nLampID) = True Then
                img_in(nLampID).Image = My.Resources.Red_Little
            Else
                img_in(nLampID).Image = My.Resources.Back_Little
            End If
        Next
    End Sub


    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaveSettings()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = My.Resources.mycomputer
        AddPortNameToComboBox(cmbPorts)
        LoadSettings()
        ' The image arrays must be filled before InitializeLamp indexes them.
        SetInputImageArray()
        SetOutputImageArray()
        InitializeLamp()
        ' Sets 9600 baud, 8 data bits, no parity and one stop bit. The port name is applied only
        ' when Open is clicked.
        With comPort
            .BaudRate = 9600
            .Parity = Parity.None
            .DataBits = 8
            .StopBits = StopBits.One
        End With
    End Sub

    Private Sub btClear_Click(sender As Object, e As EventArgs) Handles btClear.Click
        txtReceive.Clear()
        txtSend.Clear()
    End Sub

    Private Sub timer_Test_Tick(sender As Object, e As EventArgs) Handles timer_Test.Tick
        ' The timer stops itself once the port has been closed.
        If comPort.IsOpen = False Then
            timer_Test.Enabled = False
            Exit Sub
        End If

        Select Case Main.nTestStatus
            Case TestStatus.Flash
                strCommand = "#" & Main.strID & "140"
                ' nFlashTimes starts at 1, so odd counts send a trailing "1" and even counts send
                ' "0". The tick at count 12 sends "0" and then stops, which gives six on/off pairs
                ' 500 ms apart.
                If (nFlashTimes Mod 2) <> 0 Then
                    strCommand &= "1"
                    Dim strResult As String = Send_DIO_Data(strCommand)
                    txtSend.Text = InsertCharToString(strResult, " "c)
                    txtReceive.Clear()
                Else
                    strCommand &= "0"
                    Dim strResult As String = Send_DIO_Data(strCommand)
                    txtSend.Text = InsertCharToString(strResult, " "c)
                    txtReceive.Clear()

                    If nFlashTimes >= 12 Then
                        timer_Test.Enabled = False
                    End If
                End If
                nFlashTimes += 1

            Case TestStatus.SingleModule
                strCommand = "$" & strID & "6"
                Dim strResult As String = Send_DIO_Data(strCommand)
                txtSend.Text = InsertCharToString(strResult, " "c)
                txtReceive.Clear()

            Case TestStatus.Point
                ' Points 0-4 each get their own command with the point number as one hex digit;
                ' for example, nPoint 2 gives "#" & strID & "1201". At 5 the "@" command with "00"
                ' is sent, nPoint becomes 6 and the timer stops, so six commands go out one second
                ' apart.
                If nPoint < 5 Then
                    strCommand = "#" & Main.strID & "1" & nPoint.ToString("X1") & "01"
                End If
                If nPoint = 5 Then
                    strCommand = "@" & Main.strID & "00"
                End If

                Dim strResult As String = Send_DIO_Data(strCommand)
                txtSend.Text = InsertCharToString(strResult, " "c)
                txtReceive.Clear()
                nPoint += 1
                If nPoint > 5 Then timer_Test.Enabled = False



        End Select
    End Sub

    Private Sub btOpen_Click(sender As Object, e As EventArgs) Handles btOpen.Click
        ' The port name and timings are stored before the ID check, so they are kept, and saved on
        ' close, even when the ID is rejected.
        strPortName = cmbPorts.Text
        comPort.PortName = strPortName

        nReadInterval = ParseInteger(txtReadInterval.Text)
        nReadDelay = ParseInteger(txtReadDelay.Text)

        ' Out-of-range values fall back to defaults; for example, an interval of 2000 becomes 350
        ' and a delay of 20 becomes 80.
        If nReadInterval < 300 OrElse nReadInterval > 1000 Then nReadInterval = 350
        If nReadDelay < 50 OrElse nReadDelay > 100 Then nReadDelay = 80

        txtReadDelay.Text = nReadDelay
        ' timer_Port uses the read delay as the silent gap that ends a package.
        timer_Port.Interval = nReadDelay

        txtReadInterval.Text = nReadInterval

        ' The ID is uppercased before CheckTwoHexChars, so lowercase input is accepted and stored
        ' in uppercase.
        Dim strBuffer As String = txtID.Text.ToUpper
        If CheckTwoHexChars(strBuffer) = False Then
            txtID.Text = ""
            MessageBox.Show("模块地址错误！", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            strID = strBuffer
        End If
        ' A result of -1 means the port could not be opened; the buttons are switched only on
        ' success.
        Dim nResult As Integer = OpenPort(comPort, 50)

        If nResult = -1 Then
            MessageBox.Show("串口不存在或正在使用", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            txtReceive.Clear()
            txtSend.Clear()
            btOpen.Enabled = False
            btClose.Enabled = True
            btTestModule.Enabled = True
            btTestPoint.Enabled = True
            btFlash.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its closed-port state: the lamps are off and, among the port and test
    ''' buttons, only Open is enabled.
    ''' </summary>
    Private Sub ResetSystem()
        ClosePort(comPort)
        InitializeLamp()
        btOpen.Enabled = True
        btClose.Enabled = False
        btTestModule.Enabled = False
        btTestPoint.Enabled = False
        btFlash.Enabled = False
        txtReceive.Clear()
        txtSend.Clear()
    End Sub

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        timer_Test.Enabled = False
        ResetSystem()
    End Sub

    Private Sub btQuit_Click(sender As Object, e As EventArgs) Handles btQuit.Click
        Me.Close()
    End Sub

    Private Sub btTestPoint_Click(sender As Object, e As EventArgs) Handles btTestPoint.Click
        timer_Test.Enabled = False
        nPoint = 0
        timer_Test.Interval = 1000
        nTestStatus = TestStatus.Point
        timer_Test.Enabled = True
    End Sub

    Private Sub btTestModule_Click(sender As Object, e As EventArgs) Handles btTestModule.Click
        timer_Test.Enabled = False
        nTestStatus = TestStatus.SingleModule
        ' The module test polls at the read interval, which btOpen_Click has already limited to
        ' 300-1000 ms.
        timer_Test.Interval = nReadInterval
        timer_Test.Enabled = True
    End Sub

    Private Sub btFlash_Click(sender As Object, e As EventArgs) Handles btFlash.Click
        nTestStatus = TestStatus.Flash
        nFlashTimes = 1
        timer_Test.Interval = 500
        timer_Test.Enabled = True
    End Sub

    Private Sub comPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles comPort.DataReceived
        Try
            ' DataReceived runs off the UI thread. Invoke blocks until ProcessCOM has finished on
            ' the UI thread, and any exception from the call is discarded.
            Me.Invoke(dComm)
        Catch ex As Exception
        End Try
    End Sub
End Class
