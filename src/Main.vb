''' <summary>
''' The state that frmMain shares across its handlers and timers.
''' </summary>
Module Main
    Public Enum TestStatus
        SingleModule
        Point
        Flash
    End Enum

    Public strID As String
    Public strPortName As String
    Public strCommand As String
    Public strPureData As String
    Public strReceivedAllHexChars As String

    Public nReadDelay As Integer
    Public nReadInterval As Integer
    Public nFlashTimes As Integer
    Public nPoint As Integer

    Public bInputStatus As Byte
    Public bOutputStatus As Byte
    Public bStart As Boolean

    Public nTestStatus As TestStatus

    ''' <summary>
    ''' Bounds, not lengths: img_out holds five lamps, indices 0 to 4, one per output bit, and
    ''' img_in holds four, one per input bit, as bOutputStatus and bInputStatus keep them.
    ''' </summary>
    Public img_out(4) As PictureBox
    Public img_in(3) As PictureBox
End Module
