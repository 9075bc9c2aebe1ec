Imports System.IO
Imports IDTftdi
Imports F1280.FTD2XX.FTDI

''' <summary>
''' The rules the jobs rest on, through F1280 and FtdiMpsseSpi on the driver stand-in, and the
''' constructor and Open overloads that Form1 does not use.
''' </summary>
<TestFixture>
Public Class F1280Tests
    Inherits BoardFixture

    ''' <summary>
    ''' Builds a configuration that opens one channel by its full serial, letter included; since
    ''' FT_SPECIFY_SERIAL_NUMBER is True, the description is not used to open.
    ''' </summary>
    Private Shared Function Channel(serial As String, description As FT_ZALNORIA_DESCRIPTION) As FTDI_BOARD_CONFIGURATION
        Return New FTDI_BOARD_CONFIGURATION With {.FT_MODEL = FT_DEVICE.FT_DEVICE_2232H, .FT_DESCRIPTION = description,
            .FT_SPECIFY_SERIAL_NUMBER = True, .FT_DESIRED_SERIAL = serial}
    End Function

    Private Function OpenBoard() As F1280
        ' A single adapter line, so the driver lists two devices, FT01A and FT01B.
        File.WriteAllLines(deviceFile, {"FT01"})
        Dim a = Channel("FT01A", FT_ZALNORIA_DESCRIPTION.AUTOMATIC)
        Dim b = Channel("FT01B", FT_ZALNORIA_DESCRIPTION.AUTOMATIC)
        Dim board As New F1280(a, b)
        board.Open(a, b, True)
        ' Drops what opening printed, so Printed and LastWrite show only the calls the test makes
        ' itself.
        ClearPrinted()
        Return board
    End Function

    ''' <summary>
    ''' The last non-empty line printed, which is the newest open, close or write.
    ''' </summary>
    Private Function LastWrite() As String
        Return Printed().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries).Last()
    End Function

    <Test>
    Public Sub EachFieldLandsMirroredInTheWord()
        Dim board = OpenBoard()
        Dim words As New List(Of String)
        ' Each row holds the five field values in WriteSerialByteSpi's argument order; the first
        ' three rows each set a single field to 1.
        For Each fields As Byte() In {New Byte() {0, 1, 0, 0, 0}, New Byte() {0, 0, 0, 1, 0}, New Byte() {0, 0, 0, 0, 1}, New Byte() {2, 0, 1, 0, 0}}
            board.WriteSerialByteSpi(fields(0), fields(1), fields(2), fields(3), fields(4))
            ' Keeps 17 characters from the first "13 07": six bytes of two hex digits each, joined
            ' by five spaces.
            words.Add(LastWrite().Substring(LastWrite().IndexOf("13 07"), 17))
        Next
        Assert.That(words, [Is].EqualTo({"13 07 C0 13 03 00", "13 07 88 13 03 00", "13 07 81 13 03 00", "13 07 80 13 03 60"}))
    End Sub

    <Test>
    Public Sub WithoutTheClosingChipSelectTheLineStaysLow()
        Dim board = OpenBoard()
        board.WriteSpiBits(New Byte() {&HA5, &H5A}, New Byte() {8, 8}, FtdiMpsseSpi.ChipSelect.Cs0, False)
        ' The low byte is only ever written as 00, so the Cs0 mask 08 stays clear, and nothing
        ' follows the closing 87.
        Assert.That(LastWrite(), [Is].EqualTo("FTD2XX FT01A write: 80 00 FB 80 00 FB 80 00 FB 1B 07 A5 1B 07 5A 87"))
    End Sub

    <Test>
    Public Sub ABoardBuiltOnGivenAdaptersRaisesChipSelectAfterTheWord()
        File.WriteAllLines(deviceFile, {"FT01"})
        ' Uses the constructor that takes ready FtdiMpsseSpi objects and the Open overload with no
        ' arguments.
        Dim board As New F1280(New FtdiMpsseSpi(Channel("FT01A", FT_ZALNORIA_DESCRIPTION.AUTOMATIC)), New FtdiMpsseSpi(Channel("FT01B", FT_ZALNORIA_DESCRIPTION.AUTOMATIC)))
        board.Open()
        board.WriteSerialByteSpi(3, 7, 3, 7, 0)
        ' 80 08 FB sets the Cs0 mask 08 in the low byte, raising chip select after the word.
        Assert.That(LastWrite(), [Does].EndWith("80 08 FB 87"))
        Assert.That(board.GetDataBindingSource(board.VGA1GAIN).Count, [Is].EqualTo(4))
    End Sub

    <Test>
    Public Sub OpeningOnOtherAdaptersUsesThemAndKeepsThemForTheNextSetUp()
        Dim board = OpenBoard()
        ' Three adapters are listed now, so FT02 and FT03 can be found on the next open.
        File.WriteAllLines(deviceFile, {"FT01", "FT02", "FT03"})
        ' Maps each base serial to one of the two Open overloads that take configurations.
        Dim openOn As New Dictionary(Of String, Action(Of FTDI_BOARD_CONFIGURATION, FTDI_BOARD_CONFIGURATION)) From {
            {"FT02", Sub(a, b) board.Open(a, b)}, {"FT03", Sub(a, b) board.Open(a, b, True)}}
        For Each open In openOn
            board.Close()
            open.Value.Invoke(Channel(open.Key & "A", FT_ZALNORIA_DESCRIPTION.AUTOMATIC), Channel(open.Key & "B", FT_ZALNORIA_DESCRIPTION.AUTOMATIC))
            board.Close()
            ' Open(True) is given no configurations, so it must fall back on the adapters passed
            ' to the previous Open.
            board.Open(True)
            ' Printed is cleared only in OpenBoard, so this check covers every earlier pass as
            ' well.
            Assert.That(Printed(), [Does].Not.Contain("FT01A open"))
            Assert.That(LastWrite(), [Does].StartWith("FTD2XX " & open.Key & "B write"))
        Next
    End Sub

    <Test>
    Public Sub OnlyTheConfiguredModelAndChannelAreListedByBaseSerial()
        File.WriteAllLines(deviceFile, {"FT01", "FT02"})
        Dim listed = Function(model As FT_DEVICE, description As FT_ZALNORIA_DESCRIPTION)
                         Dim configuration = New FTDI_BOARD_CONFIGURATION With {.FT_MODEL = model, .FT_DESCRIPTION = description}
                         ' Both channels share one configuration; only its model and description
                         ' decide what is listed.
                         Return New F1280(configuration, configuration).GetSerialNumberArrayConfiguredDeviceType()
                     End Function
        ' Only the B devices match; dropping the trailing letter gives each base serial.
        Assert.That(listed(FT_DEVICE.FT_DEVICE_2232H, FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_B), [Is].EqualTo({"FT01", "FT02"}))
        ' AUTOMATIC matches both devices of an adapter; the repeated base serial is skipped, so
        ' each appears once.
        Assert.That(listed(FT_DEVICE.FT_DEVICE_2232H, FT_ZALNORIA_DESCRIPTION.AUTOMATIC), [Is].EqualTo({"FT01", "FT02"}))
        ' Model value 1 matches no listed device, so the list is empty.
        Assert.That(listed(CType(1, FT_DEVICE), FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_A), [Is].Empty)
    End Sub
End Class
