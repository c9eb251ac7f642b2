''' <summary>
''' Each job of the window through the program's own default instance of frmMain, built with the
''' stand-in of stubs/, driven by its buttons and timers while the message loop is pumped.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' Lamps are told apart by their top-left pixel: Lamp reads pixel (0,0) of a PictureBox's
    ''' image, and these colours come from the resource images the same way.
    ''' </summary>
    Private Shared ReadOnly Off As Color = My.Resources.Back_Little.GetPixel(0, 0)
    Private Shared ReadOnly Red As Color = My.Resources.Red_Little.GetPixel(0, 0)
    Private Shared ReadOnly Green As Color = My.Resources.Green_Little.GetPixel(0, 0)
    Private Shared ReadOnly Yellow As Color = My.Resources.Yellow_Little.GetPixel(0, 0)

    Private ReadOnly f As frmMain

    Public Sub New()
        ' Written before the default instance is first reached, so
        ' Start_LoadsSettingsAndShowsLampsOff can expect them back, COM7 included though the port
        ' list offers only COM1.
        SetSettings("03", "COM7", 420, 70)
        f = My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing disposes the default instance, so the next test's constructor gets a new
        ' frmMain; after Quit it is already disposed.
        If Not f.IsDisposed Then f.Close()
        Application.DoEvents()
    End Sub

    Private Shared Sub SetSettings(ByVal strID As String, ByVal strPort As String, ByVal nInterval As Integer, ByVal nDelay As Integer)
        My.Settings.ID = strID
        My.Settings.PortName = strPort
        My.Settings.ReadInterval = nInterval
        My.Settings.ReadDelay = nDelay
    End Sub

    ''' <summary>
    ''' Polls bDone every 5 ms while pumping messages so timers and pool-thread replies get handled;
    ''' after nSeconds it returns the last check, so a timeout shows as False.
    ''' </summary>
    Private Shared Function Pump(ByVal bDone As Func(Of Boolean), Optional ByVal nSeconds As Integer = 5) As Boolean
        Dim tEnd As Date = Date.Now.AddSeconds(nSeconds)
        Do Until bDone() OrElse Date.Now > tEnd
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return bDone()
    End Function

    Private Shared Function Lamp(ByVal pb As PictureBox) As Color
        Return CType(pb.Image, Bitmap).GetPixel(0, 0)
    End Function

    Private Function Lamps() As PictureBox()
        Return {f.imgOut0, f.imgOut1, f.imgOut2, f.imgOut3, f.imgOut4, f.imgIn0, f.imgIn1, f.imgIn2, f.imgIn3}
    End Function

    Private Sub Open(ByVal strID As String, ByVal strInterval As String, ByVal strDelay As String)
        f.txtID.Text = strID
        f.txtReadInterval.Text = strInterval
        f.txtReadDelay.Text = strDelay
        f.cmbPorts.Text = "COM1"
        f.btOpen.PerformClick()
    End Sub

    <Fact>
    Public Sub Start_LoadsSettingsAndShowsLampsOff()
        Assert.Equal("03", f.txtID.Text)
        Assert.Equal("420", f.txtReadInterval.Text)
        Assert.Equal("70", f.txtReadDelay.Text)
        Assert.Equal("COM7", f.cmbPorts.Text)
        Assert.Contains("COM1", f.cmbPorts.Items.Cast(Of String)())
        Assert.All(Lamps(), Sub(pb) Assert.Equal(Off, Lamp(pb)))
    End Sub

    <Fact>
    Public Sub Open_OpensPortAndPutsBackOutOfRangeIntervals()
        ' Chosen to be rejected: "abc" and "101" must come back as 350 and 80, and "0a" must reach
        ' strID upper-cased.
        Open("0a", "abc", "101")
        Assert.True(f.comPort.IsOpen)
        Assert.True(f.btTestModule.Enabled AndAlso f.btTestPoint.Enabled AndAlso f.btFlash.Enabled AndAlso f.btClose.Enabled)
        Assert.False(f.btOpen.Enabled)
        Assert.Equal("350", f.txtReadInterval.Text)
        Assert.Equal("80", f.txtReadDelay.Text)
        Assert.Equal("0A", Main.strID)
    End Sub

    <Fact>
    Public Sub ModuleTest_OutputsFollowInputsAndOutput4IsKept()
        SerialPort.Inputs = 5
        SerialPort.Outputs = &H12
        Open("01", "300", "50")
        f.btTestModule.PerformClick()
        ' The reply comes on a pool thread about 5 ms later, so the outcome is pumped for.
        Assert.True(Pump(Function() SerialPort.Outputs = &H15 AndAlso Lamp(f.imgOut0) = Red))
        Assert.Equal({Red, Off, Red, Off}, {Lamp(f.imgIn0), Lamp(f.imgIn1), Lamp(f.imgIn2), Lamp(f.imgIn3)})
        Assert.Equal({Red, Off, Red, Off, Green}, {Lamp(f.imgOut0), Lamp(f.imgOut1), Lamp(f.imgOut2), Lamp(f.imgOut3), Lamp(f.imgOut4)})
    End Sub

    ''' <summary>Runs a test from all outputs off, calling watch at each pump until the test timer stops.</summary>
    Private Sub RunUntilStopped(ByVal bt As Button, ByVal watch As Action)
        ' Inputs and Outputs are Shared and outlive each test, so outputs restart from zero here;
        ' ten seconds are allowed.
        SerialPort.Outputs = 0
        Open("01", "350", "80")
        bt.PerformClick()
        Pump(Function()
                 watch()
                 Return Not f.timer_Test.Enabled
             End Function, 10)
        Assert.False(f.timer_Test.Enabled)
    End Sub

    <Fact>
    Public Sub PointTest_SwitchesOutputsOnOneByOneThenAllOff()
        ' Records only changes, so 0, 1, 3, 7, &HF, &H1F, 0 means each step turns on the next
        ' output (after bit n, 2^(n+1)-1 is set) and all five end off.
        Dim seen As New List(Of Byte) From {0}
        Dim bShown3 As Boolean = False
        RunUntilStopped(f.btTestPoint,
                        Sub()
                            If seen.Last <> SerialPort.Outputs Then seen.Add(SerialPort.Outputs)
                            bShown3 = bShown3 OrElse Lamp(f.imgOut3) = Yellow
                        End Sub)
        Assert.Equal(New Byte() {0, 1, 3, 7, &HF, &H1F, 0}, seen.ToArray())
        Assert.True(bShown3)
    End Sub

    <Fact>
    Public Sub GreenFlash_BlinksOutput4SixTimesAndEndsOff()
        Dim nOn As Integer = 0
        Dim bWasOn As Boolean = False
        RunUntilStopped(f.btFlash,
                        Sub()
                            ' Counts rising edges of bit 4 (&H10): nOn grows only when the bit is
                            ' on now and was off at the previous pump.
                            Dim bOn As Boolean = (SerialPort.Outputs And &H10) <> 0
                            If bOn AndAlso Not bWasOn Then nOn += 1
                            bWasOn = bOn
                        End Sub)
        Assert.Equal(6, nOn)
        Assert.False(bWasOn)
    End Sub

    <Fact>
    Public Sub Clear_EmptiesBothBoxes()
        ' These are InsertCharToString's spaced form: String.Join puts the space between
        ' characters, so "$016BB" becomes "$ 0 1 6 B B".
        f.txtReceive.Text = "! 0 0"
        f.txtSend.Text = "$ 0 1 6 B B"
        f.btClear.PerformClick()
        Assert.Equal("", f.txtReceive.Text & f.txtSend.Text)
    End Sub

    <Fact>
    Public Sub Close_StopsTestClosesPortAndResetsWindow()
        SerialPort.Inputs = 5
        Open("01", "300", "50")
        f.btTestModule.PerformClick()
        ' A lit input 0 proves the test timer is running before Close is clicked.
        Assert.True(Pump(Function() Lamp(f.imgIn0) = Red))
        f.btClose.PerformClick()
        Assert.False(f.timer_Test.Enabled)
        Assert.False(f.comPort.IsOpen)
        Assert.All(Lamps(), Sub(pb) Assert.Equal(Off, Lamp(pb)))
        Assert.True(f.btOpen.Enabled)
        Assert.False(f.btClose.Enabled OrElse f.btTestModule.Enabled OrElse f.btTestPoint.Enabled OrElse f.btFlash.Enabled)
    End Sub

    <Fact>
    Public Sub Quit_SavesWhatOpenTook()
        Open("02", "400", "60")
        f.btQuit.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.Equal({"02", "COM1", "400", "60"}, {My.Settings.ID, My.Settings.PortName, CStr(My.Settings.ReadInterval), CStr(My.Settings.ReadDelay)})
    End Sub

    <Fact>
    Public Sub ReceivedFrame_NeedsRightChecksumAndCarriageReturn()
        ' Traced: '$'+'0'+'1'+'6' = 36+48+49+54 = 187 = &HBB, and '>' = 62 = &H3E. ">3F" has a
        ' wrong sum, the next frame lacks the carriage return, and a lone carriage return is under
        ' four characters.
        Assert.Equal("$016", PickPure_DIO_Package("$016BB" & vbCr))
        Assert.Equal(">", PickPure_DIO_Package(">3E" & vbCr))
        Assert.Equal("", PickPure_DIO_Package(">3F" & vbCr))
        Assert.Equal("", PickPure_DIO_Package(">3E"))
        Assert.Equal("", PickPure_DIO_Package(vbCr))
    End Sub

    <Fact>
    Public Sub Open_RefusesBadAddressAndMissingPort()
        Assert.False(CheckTwoHexChars("G1"))
        Assert.False(CheckTwoHexChars("1"))
        Assert.True(CheckTwoHexChars("0A"))
        Assert.Equal(-1, OpenPort(New SerialPort With {.PortName = "COM9"}, 50))
    End Sub
End Class
