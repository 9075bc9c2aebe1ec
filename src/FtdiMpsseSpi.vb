Namespace Global.IDTftdi

    ''' <summary>
    ''' The channel descriptions the FTDI driver reports for the two channels of an FT2232H.
    ''' AUTOMATIC asks for no description: the serial number decides.
    ''' </summary>
    Public Enum FT_ZALNORIA_DESCRIPTION
        AUTOMATIC
        DUAL_RS232_HS_A
        DUAL_RS232_HS_B
    End Enum

    ''' <summary>
    ''' Which adapter channel an FtdiMpsseSpi opens.
    ''' </summary>
    Public Class FTDI_BOARD_CONFIGURATION
        Public FT_MODEL As Global.F1280.FTD2XX.FTDI.FT_DEVICE
        Public FT_DESCRIPTION As FT_ZALNORIA_DESCRIPTION
        Public FT_SPECIFY_SERIAL_NUMBER As Boolean
        Public FT_DESIRED_SERIAL As String
    End Class

    ''' <summary>
    ''' Turns pin and SPI operations into MPSSE commands for one channel of an FTDI adapter. Every
    ''' driver call goes through FTDI's D2XX wrapper and throws when the driver refuses it.
    ''' </summary>
    Public Class FtdiMpsseSpi

        ''' <summary>
        ''' Each value is the chip select's bit mask on the low GPIO byte.
        ''' </summary>
        Public Enum ChipSelect As Byte
            Cs0 = &H8
        End Enum

        Private Const BIT_MODE_RESET As Byte = &H0
        Private Const BIT_MODE_MPSSE As Byte = &H2
        Private Const PURGE_RX As UInt32 = &H1

        ''' <summary>
        ''' The cached idle levels and directions of the low (port D) and high (port C) GPIO bytes.
        ''' </summary>
        Public FT_MPSSE_LOW_BUS_IDLE_VALUE As Byte
        Public FT_MPSSE_LOW_BUS_IDLE_DIR As Byte
        Public FT_MPSSE_HIGH_BUS_IDLE_VALUE As Byte
        Public FT_MPSSE_HIGH_BUS_IDLE_DIR As Byte

        Private ReadOnly configuration As FTDI_BOARD_CONFIGURATION
        Private ReadOnly ftdi As Global.F1280.FTD2XX.FTDI

        ''' <summary>
        ''' Throws, with a message starting "Failed to load FTD2XX.DLL", when the driver is missing.
        ''' </summary>
        Public Sub New(configuration As FTDI_BOARD_CONFIGURATION)
            Me.configuration = configuration
            ftdi = New Global.F1280.FTD2XX.FTDI()
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return ftdi.IsOpen
            End Get
        End Property

        Public Sub Open()
            If configuration.FT_SPECIFY_SERIAL_NUMBER Then
                Check(ftdi.OpenBySerialNumber(configuration.FT_DESIRED_SERIAL), "open " & configuration.FT_DESIRED_SERIAL)
            Else
                Check(ftdi.OpenByDescription(DescriptionText(configuration.FT_DESCRIPTION)), "open " & DescriptionText(configuration.FT_DESCRIPTION))
            End If
        End Sub

        Public Sub Close()
            Check(ftdi.Close(), "close")
        End Sub

        ''' <summary>
        ''' Resets the bit mode, enters MPSSE mode and sets the FT2232H up for its 60 MHz clock:
        ''' divide-by-5 off, adaptive clocking off, 3-phase clocking off.
        ''' </summary>
        Public Sub SetMpsseSpiMode()
            Check(ftdi.SetBitMode(0, BIT_MODE_RESET), "reset the bit mode")
            Check(ftdi.SetBitMode(0, BIT_MODE_MPSSE), "set the MPSSE mode")
            WriteBytes(New Byte() {&H8A, &H97, &H8D}, 3)
        End Sub

        ''' <summary>
        ''' With divide-by-5 off, SCLK = 60 MHz / ((1 + divisor) * 2).
        ''' </summary>
        Public Sub SetClockFrequencyMHz(frequencyMHz As Double)
            Dim divisor As UInt16 = CUShort(30 / frequencyMHz - 1)
            WriteBytes(New Byte() {&H86, CByte(divisor And &HFF), CByte(divisor >> 8)}, 3)
        End Sub

        Public Sub setMpsseGpioLowByte(value As Byte, direction As Byte)
            WriteBytes(New Byte() {&H80, value, direction}, 3)
        End Sub

        Public Sub setMpsseGpioHighByte(value As Byte, direction As Byte)
            WriteBytes(New Byte() {&H82, value, direction}, 3)
        End Sub

        ''' <summary>
        ''' Sets or clears one bit of the cached high byte and drives the byte with the cached
        ''' direction, so the other port C pins keep their levels.
        ''' </summary>
        Public Sub SetPortCHighByteBitValue(value As Boolean, bitNumber As Byte)
            Dim mask As Byte = CByte(1 << bitNumber)
            If value Then
                FT_MPSSE_HIGH_BUS_IDLE_VALUE = FT_MPSSE_HIGH_BUS_IDLE_VALUE Or mask
            Else
                FT_MPSSE_HIGH_BUS_IDLE_VALUE = FT_MPSSE_HIGH_BUS_IDLE_VALUE And Not mask
            End If
            setMpsseGpioHighByte(FT_MPSSE_HIGH_BUS_IDLE_VALUE, FT_MPSSE_HIGH_BUS_IDLE_DIR)
        End Sub

        Public Sub flushBuffer()
            Check(ftdi.Purge(PURGE_RX), "flush the receive buffer")
        End Sub

        Public Sub GetNumberRxBytesAvailable(ByRef count As UInt32)
            Check(ftdi.GetRxBytesAvailable(count), "read the receive queue")
        End Sub

        Public Sub WriteBytes(bytes As Byte(), count As Integer)
            Dim written As UInt32 = 0
            Check(ftdi.Write(bytes, count, written), "write")
            If written <> count Then
                Throw New Exception("FtdiMpsseSpi wrote " & written & " of " & count & " bytes.")
            End If
        End Sub

        ''' <summary>
        ''' The driver's device count: an FT2232H counts twice, one device a channel.
        ''' </summary>
        Public Sub GetNumberOfConnectedDevices(ByRef count As UInt32)
            Check(ftdi.GetNumberOfDevices(count), "count the devices")
        End Sub

        ''' <summary>
        ''' The serials of the connected devices of the configured model and channel description,
        ''' without the trailing channel letter: "XY12A" is listed as "XY12".
        ''' </summary>
        Public Function GetSerialNumberArrayConfiguredDeviceType() As String()
            Dim count As UInt32 = 0
            GetNumberOfConnectedDevices(count)
            Dim nodes(CInt(count) - 1) As Global.F1280.FTD2XX.FTDI.FT_DEVICE_INFO_NODE
            Check(ftdi.GetDeviceList(nodes), "list the devices")
            Dim serials As New List(Of String)
            For Each node In nodes
                If node IsNot Nothing AndAlso node.Type = configuration.FT_MODEL AndAlso
                    (configuration.FT_DESCRIPTION = FT_ZALNORIA_DESCRIPTION.AUTOMATIC OrElse node.Description = DescriptionText(configuration.FT_DESCRIPTION)) Then
                    Dim serial = node.SerialNumber.Substring(0, node.SerialNumber.Length - 1)
                    If Not serials.Contains(serial) Then
                        serials.Add(serial)
                    End If
                End If
            Next
            Return serials.ToArray()
        End Function

        Private Shared Function DescriptionText(description As FT_ZALNORIA_DESCRIPTION) As String
            Select Case description
                Case FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_A
                    Return "Dual RS232-HS A"
                Case FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_B
                    Return "Dual RS232-HS B"
                Case Else
                    Return Nothing
            End Select
        End Function

        Private Shared Sub Check(status As Global.F1280.FTD2XX.FTDI.FT_STATUS, action As String)
            If status <> Global.F1280.FTD2XX.FTDI.FT_STATUS.FT_OK Then
                Throw New Exception("FTDI driver could not " & action & ": " & status.ToString())
            End If
        End Sub

    End Class

End Namespace
