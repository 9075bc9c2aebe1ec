' Stand-in for FTDI's D2XX driver and the FT2232H USB adapters plugged in: this machine has
' neither. The environment variable FTD2XX_DEVICES names a text file with one adapter's base
' serial a line; each line is one FT2232H, listed as two devices, serial & "A" ("Dual RS232-HS A")
' and serial & "B" ("Dual RS232-HS B"). The file is read again at each count, listing and open.
' With the variable unset the driver is not installed. Each open, close and write is printed to
' standard output with the device's serial: that is what reached the board.
Namespace FTD2XX

    Public Class FTDI

        Public Enum FT_STATUS
            FT_OK
            FT_DEVICE_NOT_FOUND
            FT_DEVICE_NOT_OPENED
        End Enum

        Public Enum FT_DEVICE
            FT_DEVICE_2232H
        End Enum

        Public Class FT_DEVICE_INFO_NODE
            Public Type As FT_DEVICE
            Public SerialNumber As String
            Public Description As String
        End Class

        Private ReadOnly deviceFile As String
        Private openSerial As String = Nothing

        Public Sub New()
            deviceFile = Environment.GetEnvironmentVariable("FTD2XX_DEVICES")
            If deviceFile Is Nothing Then
                Throw New Exception("Failed to load FTD2XX.DLL.  Are the FTDI drivers installed?")
            End If
        End Sub

        Private Function Devices() As List(Of FT_DEVICE_INFO_NODE)
            Dim list As New List(Of FT_DEVICE_INFO_NODE)
            For Each line As String In IO.File.ReadAllLines(deviceFile)
                If line.Trim() <> "" Then
                    list.Add(New FT_DEVICE_INFO_NODE With {.Type = FT_DEVICE.FT_DEVICE_2232H, .SerialNumber = line.Trim() & "A", .Description = "Dual RS232-HS A"})
                    list.Add(New FT_DEVICE_INFO_NODE With {.Type = FT_DEVICE.FT_DEVICE_2232H, .SerialNumber = line.Trim() & "B", .Description = "Dual RS232-HS B"})
                End If
            Next
            Return list
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return openSerial IsNot Nothing
            End Get
        End Property

        Public Function GetNumberOfDevices(ByRef devcount As UInt32) As FT_STATUS
            devcount = CUInt(Devices().Count)
            Return FT_STATUS.FT_OK
        End Function

        Public Function GetDeviceList(devicelist As FT_DEVICE_INFO_NODE()) As FT_STATUS
            Dim list = Devices()
            For i As Integer = 0 To Math.Min(list.Count, devicelist.Length) - 1
                devicelist(i) = list(i)
            Next
            Return FT_STATUS.FT_OK
        End Function

        Public Function OpenBySerialNumber(serialnumber As String) As FT_STATUS
            Return OpenFirst(Function(d) d.SerialNumber = serialnumber)
        End Function

        Public Function OpenByDescription(description As String) As FT_STATUS
            Return OpenFirst(Function(d) d.Description = description)
        End Function

        Private Function OpenFirst(match As Predicate(Of FT_DEVICE_INFO_NODE)) As FT_STATUS
            Dim device = Devices().Find(match)
            If device Is Nothing Then
                Return FT_STATUS.FT_DEVICE_NOT_FOUND
            End If
            openSerial = device.SerialNumber
            Console.WriteLine("FTD2XX " & openSerial & " open")
            Return FT_STATUS.FT_OK
        End Function

        Public Function Close() As FT_STATUS
            If Not IsOpen Then
                Return FT_STATUS.FT_DEVICE_NOT_OPENED
            End If
            Console.WriteLine("FTD2XX " & openSerial & " close")
            openSerial = Nothing
            Return FT_STATUS.FT_OK
        End Function

        Public Function SetBitMode(mask As Byte, bitMode As Byte) As FT_STATUS
            Return If(IsOpen, FT_STATUS.FT_OK, FT_STATUS.FT_DEVICE_NOT_OPENED)
        End Function

        Public Function Purge(purgemask As UInt32) As FT_STATUS
            Return If(IsOpen, FT_STATUS.FT_OK, FT_STATUS.FT_DEVICE_NOT_OPENED)
        End Function

        ''' <summary>
        ''' Nothing the program sends asks the MPSSE for data, so the receive buffer stays empty.
        ''' </summary>
        Public Function GetRxBytesAvailable(ByRef rxQueue As UInt32) As FT_STATUS
            rxQueue = 0
            Return If(IsOpen, FT_STATUS.FT_OK, FT_STATUS.FT_DEVICE_NOT_OPENED)
        End Function

        Public Function Write(dataBuffer As Byte(), numBytesToWrite As Int32, ByRef numBytesWritten As UInt32) As FT_STATUS
            numBytesWritten = 0
            If Not IsOpen Then
                Return FT_STATUS.FT_DEVICE_NOT_OPENED
            End If
            Console.WriteLine("FTD2XX " & openSerial & " write: " & BitConverter.ToString(dataBuffer, 0, numBytesToWrite).Replace("-", " "))
            numBytesWritten = CUInt(numBytesToWrite)
            Return FT_STATUS.FT_OK
        End Function

    End Class

End Namespace
