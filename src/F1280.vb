Option Explicit On
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.CompilerServices
Imports IDTftdi


''' <summary>
''' Drives the amplifier board through two FTDI adapters: IoInterface for the SPI pins and GPIO, and
''' IoInterfaceLevShift for the level shifter. It also holds the bit fields that the user interface
''' binds to.
''' </summary>
Public Class F1280
    Implements INotifyPropertyChanged


    '
    ' Make sure the .Net framework is 4.5 or greater.
    '

    Public Event PropertyRead As PropertyChangedEventHandler
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Public Event RegisterWritten(sender As F1280, registerAddress As UInt16, registerValue As Byte)
    Public Event RegisterWriteError(sender As F1280, registerAddress As UInt16)
    Public Event RegisterRead(sender As F1280, registerAddress As UInt16, registerValue As Byte)
    Public Event RegisterReadError(sender As F1280, registerAddress As UInt16)

    ''' <summary>
    ''' CallerMemberName fills in the calling property's name, so callers pass no argument.
    ''' </summary>
    Private Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
    Private Sub NotifyPropertyRead(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyRead(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    Private ReadOnly idValue As System.Guid = Guid.NewGuid()
    ''' <summary>
    ''' Unique identifier for this object.
    ''' </summary>
    ''' <returns></returns>
    Public ReadOnly Property ID As Guid
        Get
            Return idValue
        End Get
    End Property

    ''' <summary>
    ''' Register this instance has a valid driver handle.
    ''' </summary>
    Public HasValidDriverHandle As Boolean = True
    ''' <summary>
    ''' Is supply connected?
    ''' </summary>
    ''' <remarks></remarks>
    Public Property IsOpen() As Boolean = False

    ''' <summary>
    ''' Default SPI clock rate used if the user has not assigned a value to the Clock Frequency property.
    ''' </summary>
    ''' <remarks></remarks>
    Public Const DEFAULT_SPI_MPSSE_CLOCK_RATE_MHZ As Double = 1.0
    Private pvt_readClockFrequencyMHz As Double = 0.1
    ''' <summary>
    ''' Clock frequency to use when reading F1280 using serial interface.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ReadFrequencyMHz() As Double
        Get
            Return Me.pvt_readClockFrequencyMHz
        End Get
        Set(value As Double)
            Me.pvt_readClockFrequencyMHz = value
        End Set
    End Property
    Private pvt_writeClockFrequencyMHz As Double = 0.1
    ''' <summary>
    ''' Clock frequency to use when writing F1280 using serial interface.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property WriteFrequencyMHz() As Double
        Get
            Return Me.pvt_writeClockFrequencyMHz
        End Get
        Set(value As Double)
            Me.pvt_writeClockFrequencyMHz = value
        End Set
    End Property
    Private pvt_clockFrequencyMHz As Double = 0.1
    ''' <summary>
    ''' Serial Clock frequency wrapper property.
    ''' The pvt_clockFrequencyMHz is a private data member.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ClockFrequencyMHz() As Double
        Get
            Return Me.pvt_clockFrequencyMHz
        End Get
        Set(value As Double)
            pvt_clockFrequencyMHz = value
            ' Every assignment sends a clock command to the adapter, so IoInterface must exist
            ' before this property is set.
            IoInterface.SetClockFrequencyMHz(value)
        End Set
    End Property

    ''' <summary>
    ''' Output useful information for debugging purposes.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property DEBUG_ENABLED() As Boolean = False

    ''' <summary>
    ''' ZALNORIA_DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_VALUE
    ''' </summary>
    ''' <remarks></remarks>
    Private _DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_VALUE As Byte = &H4           ' 0000 0100
    Public Const DEFAULT_FT_MPSSE_LOW_BUS_IDLE_VALUE As Byte = &H8 ' 0000 1000

    ''' <summary>
    ''' ZALNORIA_DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR
    ''' </summary>
    ''' <remarks></remarks>
    Private _DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR As Byte = &HFF            ' 1111 1111
    ''' <summary>
    ''' Bit 2 is cleared because it is SPI_MISO_BIT_NUMBER, the only input. The clock (bit 0), data
    ''' out (bit 1) and chip select (bit 3) are outputs.
    ''' </summary>
    Public Const DEFAULT_FT_MPSSE_LOW_BUS_IDLE_DIR As Byte = &HFB  ' 1111 1011
    ''' <summary>
    ''' All level-shifter low pins are outputs (see the direction below), so this drives bit 2 low
    ''' and the rest high.
    ''' </summary>
    Public Const DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_VALUE As Byte = &HFB  ' 1111 1011
    Public Const DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_DIR As Byte = &HFF  ' 1111 1111
    Public ReadOnly Property DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_VALUE As Byte
        Get
            Return _DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_VALUE
        End Get
    End Property
    Public ReadOnly Property DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR As Byte
        Get
            Return _DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR
        End Get
    End Property
    Private _DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_VALUE As Byte = &HFF           ' 1111 1111
    Private _DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_DIR As Byte = &HFF           ' 1111 1111
    Public ReadOnly Property DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_VALUE As Byte
        Get
            Return _DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_VALUE
        End Get
    End Property
    Public ReadOnly Property DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_DIR As Byte
        Get
            Return _DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_DIR
        End Get
    End Property

    ' Port C Pins
    Private Enum READ_WRITE_BIT As Byte
        READ = 0                                                   ' 0 = Read
        WRITE = 1                                                  ' 1 = Write
    End Enum

    ''' <summary>
    ''' This is the definition and creation of the F1280 registers and bitfields.
    ''' This ISL is designed to the F1280.
    ''' Version 1.1.
    ''' </summary>
    ''' <remarks></remarks>
    Public Registers As Dictionary(Of String, Byte) = New Dictionary(Of String, Byte)
    Public BitFields As Dictionary(Of String, BitField) = New Dictionary(Of String, BitField)

    ''' <summary>
    ''' Each name property returns its own name as a string. These strings are the BitFields
    ''' dictionary keys.
    ''' </summary>
    Public ReadOnly Property VGA1GAIN As String = "VGA1GAIN"
    Public ReadOnly Property VGA2GAIN As String = "VGA2GAIN"
    Public ReadOnly Property VGA1AGCSET As String = "VGA1AGCSET"
    Public ReadOnly Property VGA2AGCSET As String = "VGA2AGCSET"
    Public ReadOnly Property VGA2SW As String = "VGA2SW"
    Public ReadOnly Property ENABLE As String = "ENABLE"
    Public ReadOnly Property GAINMODE As String = "GAINMODE"

    Public Sub New()
        ' default to parallel interface.   
        Dim ftdiConfigurationA As New FTDI_BOARD_CONFIGURATION
        ftdiConfigurationA.FT_MODEL = FTD2XX.FTDI.FT_DEVICE.FT_DEVICE_2232H
        ftdiConfigurationA.FT_DESCRIPTION = FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_A
        ftdiConfigurationA.FT_SPECIFY_SERIAL_NUMBER = False
        ftdiConfigurationA.FT_DESIRED_SERIAL = ""

        Dim ftdiConfigurationB As New FTDI_BOARD_CONFIGURATION
        ftdiConfigurationB.FT_MODEL = FTD2XX.FTDI.FT_DEVICE.FT_DEVICE_2232H
        ftdiConfigurationB.FT_DESCRIPTION = FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_B
        ftdiConfigurationB.FT_SPECIFY_SERIAL_NUMBER = False
        ftdiConfigurationB.FT_DESIRED_SERIAL = ""

        CreateRegisters()
        CreateBitFields()
        InstantiateIoInterface(ftdiConfigurationA, ftdiConfigurationB)
    End Sub

    ''' <summary>
    ''' Constructor for the case when the user wants to specify the FTDI adapters to be used.
    ''' </summary>
    ''' <param name="ioConfiguration"></param>
    ''' <param name="IoLevelShifterConfiguration"></param>
    ''' <remarks></remarks>
    Public Sub New(ByRef ioConfiguration As FTDI_BOARD_CONFIGURATION, ByRef IoLevelShifterConfiguration As FTDI_BOARD_CONFIGURATION)
        CreateRegisters()
        CreateBitFields()
        Try
            InstantiateIoInterface(ioConfiguration, IoLevelShifterConfiguration)
        Catch ex As Exception
            If ex.Message.StartsWith("Failed to load FTD2XX.DLL") Then
                MessageBox.Show(ex.Message + vbCrLf +
                        "Please insure the FTDI Drivers have been installed and the ZALNORIA adapter is plugged in to the USB port." + vbCrLf +
                        "For help installing the drivers, please click on the Help menu then select Install Drivers.")
                HasValidDriverHandle = False
            ElseIf ex.Message.StartsWith("Failed to load function") Then
                MessageBox.Show("There is a versioning issue with the FTDI driver and this application." + vbCrLf +
                                "Please contact Elmerex with the following error information:" + vbCrLf + ex.Message)
                HasValidDriverHandle = False
            Else
                MessageBox.Show("Please contact Elmerex with the following error information:" + vbCrLf + ex.Message)
                HasValidDriverHandle = False
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Constructor for the case when the user hands in the FTDI adapter objects. Like the other
    ''' constructors it creates the registers, the bit fields and the idle values that Open drives.
    ''' </summary>
    Public Sub New(ByRef ftdiObject As FtdiMpsseSpi, ByRef ftdiLevShifterObject As FtdiMpsseSpi)
        CreateRegisters()
        CreateBitFields()
        calculateGpioDefaultIdleValues()
        IoInterface = ftdiObject
        IoInterfaceLevShift = ftdiLevShifterObject
    End Sub

#Region "FT_MPSSE_SPI IO Interface"
    ''' <summary>
    ''' The IO interface for this device.
    ''' </summary>
    ''' <remarks></remarks>
    Private IoInterface As FtdiMpsseSpi
    ''' <summary>
    ''' The level shifter interface for this device.  It is hosted by a second FTDI adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Private IoInterfaceLevShift As FtdiMpsseSpi

    ''' <summary>
    ''' Configuration of the F1280 IoInterface.
    ''' </summary>
    ''' <remarks></remarks>
    Private IoConfiguration As FTDI_BOARD_CONFIGURATION

    ''' <summary>
    ''' Configuration of the IoLevelShifter.
    ''' </summary>
    ''' <remarks></remarks>
    Private IoLevelShifterConfiguration As FTDI_BOARD_CONFIGURATION

    ''' <summary>
    ''' Connect to the FTDI adapter and set the adapter to SPI Mode.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Open()
        ' This overload reuses existing interface objects. It closes them if open and then reopens
        ' them with their original configuration.
        If IsNothing(IoInterface) Then
            IoInterface = New FtdiMpsseSpi(IoConfiguration)
        Else
            If IoInterface.IsOpen Then
                IoInterface.Close()
                Me.IsOpen = False
            End If
        End If
        IoInterface.Open()

        If IsNothing(IoInterfaceLevShift) Then
            IoInterfaceLevShift = New FtdiMpsseSpi(IoLevelShifterConfiguration)
        Else
            If IoInterfaceLevShift.IsOpen Then
                IoInterfaceLevShift.Close()
                Me.IsOpen = False
            End If
        End If
        IoInterfaceLevShift.Open()

        ' IsOpen becomes True only after both adapters have opened. If either Open throws, IsOpen
        ' stays False.
        Me.IsOpen = True
        ConfigurePort()
    End Sub

    ''' <summary>
    ''' Connect to the FTDI adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Open(ByVal configurePort As Boolean)
        If IsNothing(IoInterface) Then
            IoInterface = New FtdiMpsseSpi(IoConfiguration)
        Else
            ' When configurePort is True, both interface objects are rebuilt from the stored
            ' configurations. When it is False, the existing objects are reopened as they are.
            If configurePort Then
                If IoInterface.IsOpen Then
                    IoInterface.Close()
                    Me.IsOpen = False
                End If
                IoInterface = New FtdiMpsseSpi(IoConfiguration)
            Else
                If IoInterface.IsOpen Then
                    IoInterface.Close()
                    Me.IsOpen = False
                End If
            End If
        End If
        IoInterface.Open()

        If IsNothing(IoInterfaceLevShift) Then
            IoInterfaceLevShift = New FtdiMpsseSpi(IoLevelShifterConfiguration)
        Else
            If configurePort Then
                If IoInterfaceLevShift.IsOpen Then
                    IoInterfaceLevShift.Close()
                    Me.IsOpen = False
                End If
                IoInterfaceLevShift = New FtdiMpsseSpi(IoLevelShifterConfiguration)
            Else
                If IoInterfaceLevShift.IsOpen Then
                    IoInterfaceLevShift.Close()
                    Me.IsOpen = False
                End If
            End If
        End If
        IoInterfaceLevShift.Open()

        Me.IsOpen = True
        If configurePort Then
            Me.ConfigurePort()
        End If
    End Sub

    ''' <summary>
    ''' Connect to the FTDI adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Open(ByRef ioConfiguration As FTDI_BOARD_CONFIGURATION, ByRef ioLevelShifterConfiguration As FTDI_BOARD_CONFIGURATION)
        ' The level-shifter adapter is opened before the main one here. An existing object is
        ' closed if open and replaced, and the passed configurations are stored for Open(True).
        Me.IoConfiguration = ioConfiguration
        Me.IoLevelShifterConfiguration = ioLevelShifterConfiguration
        If IsNothing(IoInterfaceLevShift) Then
            IoInterfaceLevShift = New FtdiMpsseSpi(ioLevelShifterConfiguration)
        Else
            If IoInterfaceLevShift.IsOpen Then
                IoInterfaceLevShift.Close()
                Me.IsOpen = False
            End If
            IoInterfaceLevShift = New FtdiMpsseSpi(ioLevelShifterConfiguration)
        End If
        IoInterfaceLevShift.Open()

        If IsNothing(IoInterface) Then
            IoInterface = New FtdiMpsseSpi(ioConfiguration)
        Else
            If IoInterface.IsOpen Then
                IoInterface.Close()
                Me.IsOpen = False
            End If
            IoInterface = New FtdiMpsseSpi(ioConfiguration)
        End If
        IoInterface.Open()

        Me.IsOpen = True
        ConfigurePort()
    End Sub

    ''' <summary>
    ''' Connect to the FTDI adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Open(ByRef ioConfiguration As FTDI_BOARD_CONFIGURATION, ByRef ioLevelShifterConfiguration As FTDI_BOARD_CONFIGURATION, ByVal configurePort As Boolean)
        ' When configurePort is False, existing interface objects are reopened and the passed
        ' configurations are ignored. They are used only for objects not yet created. When it is
        ' True, they replace the stored configurations as well.
        If configurePort Then
            Me.IoConfiguration = ioConfiguration
            Me.IoLevelShifterConfiguration = ioLevelShifterConfiguration
        End If
        If IsNothing(IoInterfaceLevShift) Then
            IoInterfaceLevShift = New FtdiMpsseSpi(ioLevelShifterConfiguration)
        Else
            If configurePort Then
                If IoInterfaceLevShift.IsOpen Then
                    IoInterfaceLevShift.Close()
                    Me.IsOpen = False
                End If
                IoInterfaceLevShift = New FtdiMpsseSpi(ioLevelShifterConfiguration)
            Else
                If IoInterfaceLevShift.IsOpen Then
                    IoInterfaceLevShift.Close()
                    Me.IsOpen = False
                End If
            End If
        End If
        IoInterfaceLevShift.Open()

        If IsNothing(IoInterface) Then
            IoInterface = New FtdiMpsseSpi(ioConfiguration)
        Else
            If configurePort Then
                If IoInterface.IsOpen Then
                    IoInterface.Close()
                    Me.IsOpen = False
                End If
                IoInterface = New FtdiMpsseSpi(ioConfiguration)
            Else
                If IoInterface.IsOpen Then
                    IoInterface.Close()
                    Me.IsOpen = False
                End If
            End If
        End If
        IoInterface.Open()

        Me.IsOpen = True
        If configurePort Then
            Me.ConfigurePort()
        End If
    End Sub

    ''' <summary>
    ''' Disconnect from the FTDI adapter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Close()
        ' Either interface may be Nothing or already closed, so Close can be called at any time
        ' and more than once.
        If Not IsNothing(IoInterface) Then
            If IoInterface.IsOpen Then
                IoInterface.Close()
            End If
        End If

        If Not IsNothing(IoInterfaceLevShift) Then
            If IoInterfaceLevShift.IsOpen Then
                IoInterfaceLevShift.Close()
            End If
        End If

        Me.IsOpen = False
    End Sub

    ''' <summary>
    ''' Requires both interfaces to exist. Each adapter is put into SPI mode and flushed before its
    ''' idle values and pin directions are driven.
    ''' </summary>
    Public Sub ConfigurePort()
        IoInterface.SetMpsseSpiMode()
        IoInterface.flushBuffer()

        ' set to default.
        ClockFrequencyMHz = DEFAULT_SPI_MPSSE_CLOCK_RATE_MHZ
        IoInterface.SetClockFrequencyMHz(ClockFrequencyMHz)

        ' These idle values are cached because WriteSpiBits builds its chip select writes from
        ' FT_MPSSE_LOW_BUS_IDLE_VALUE and FT_MPSSE_LOW_BUS_IDLE_DIR.
        IoInterface.FT_MPSSE_LOW_BUS_IDLE_VALUE = Me.PORT_D_IDLE_VALUE
        IoInterface.FT_MPSSE_LOW_BUS_IDLE_DIR = DEFAULT_FT_MPSSE_LOW_BUS_IDLE_DIR
        IoInterface.FT_MPSSE_HIGH_BUS_IDLE_VALUE = Me.PORT_C_IDLE_VALUE
        IoInterface.FT_MPSSE_HIGH_BUS_IDLE_DIR = Me.DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR

        ' Initialize GPIO
        IoInterface.setMpsseGpioLowByte(Me.PORT_D_IDLE_VALUE, DEFAULT_FT_MPSSE_LOW_BUS_IDLE_DIR)
        IoInterface.setMpsseGpioHighByte(Me.PORT_C_IDLE_VALUE, Me.DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR)

        IoInterfaceLevShift.SetMpsseSpiMode()
        IoInterfaceLevShift.flushBuffer()
        ' The level-shifter adapter is given the same clock rate as the main adapter.
        IoInterfaceLevShift.SetClockFrequencyMHz(ClockFrequencyMHz)
        IoInterfaceLevShift.FT_MPSSE_HIGH_BUS_IDLE_VALUE = DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_VALUE
        IoInterfaceLevShift.FT_MPSSE_HIGH_BUS_IDLE_DIR = DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_DIR
        ' Initialize GPIO
        IoInterfaceLevShift.FT_MPSSE_LOW_BUS_IDLE_VALUE = DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_VALUE
        IoInterfaceLevShift.FT_MPSSE_LOW_BUS_IDLE_DIR = DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_DIR
        IoInterfaceLevShift.setMpsseGpioLowByte(DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_VALUE, DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_DIR)
        IoInterfaceLevShift.setMpsseGpioHighByte(Me.DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_VALUE, DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_DIR)
    End Sub

    ''' <summary>
    '''  Returns the serial number of all connected adapters with Descritpion ending in "A" and "B" for parallel interface.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSerialNumberArrayConfiguredDeviceType() As String()
        ' Returns an empty array instead of throwing when no interface was created.
        If IsNothing(IoInterface) Then
            Return New String() {}
        Else
            Return IoInterface.GetSerialNumberArrayConfiguredDeviceType()
        End If
    End Function

    Public Sub GetNumberOfConnectedDevices(ByRef adapterCount As UInt32)
        ' Reports zero adapters when no interface exists, instead of querying the driver.
        If IsNothing(IoInterface) Then
            adapterCount = 0
            Exit Sub
        End If
        IoInterface.GetNumberOfConnectedDevices(adapterCount)
    End Sub

    Private Sub InstantiateIoInterface(ByRef IoConfiguration As FTDI_BOARD_CONFIGURATION, ByRef IoLevelShifterConfiguration As FTDI_BOARD_CONFIGURATION)
        ' This writes the field directly because the ClockFrequencyMHz setter calls IoInterface,
        ' which does not exist yet at this point.
        pvt_clockFrequencyMHz = DEFAULT_SPI_MPSSE_CLOCK_RATE_MHZ

        Me.IoConfiguration = IoConfiguration
        Me.IoLevelShifterConfiguration = IoLevelShifterConfiguration

        Try
            IoInterface = New FtdiMpsseSpi(IoConfiguration)
            IoInterfaceLevShift = New FtdiMpsseSpi(IoLevelShifterConfiguration)
        Catch ex As Exception
            ' A driver load failure is reported and recorded in HasValidDriverHandle instead of
            ' being thrown, so the constructor always returns. Callers must check
            ' HasValidDriverHandle before opening.
            If ex.Message.StartsWith("Failed to load FTD2XX.DLL") Then
                MessageBox.Show(ex.Message + vbCrLf +
                        "Please insure the FTDI Drivers have been installed and the ZALNORIA adapter is plugged in to the USB port." + vbCrLf +
                        "For help installing the drivers, please click on the Help menu then select Install Drivers.")
                HasValidDriverHandle = False
            ElseIf ex.Message.StartsWith("Failed to load function") Then
                MessageBox.Show("There is a versioning issue with the FTDI driver and this application." + vbCrLf +
                                "Please contact ZALNORIA with the following error information:" + vbCrLf + ex.Message)
                HasValidDriverHandle = False
            Else
                MessageBox.Show("Please contact ZALNORIA with the following error information:" + vbCrLf + ex.Message)
                HasValidDriverHandle = False
            End If
        End Try
        ' The idle values are copied into the adapters only if both FtdiMpsseSpi objects were
        ' created. If the second one fails, IoInterface is set but IoInterfaceLevShift stays
        ' Nothing.
        If HasValidDriverHandle = True Then
            calculateGpioDefaultIdleValues()
            IoInterface.FT_MPSSE_HIGH_BUS_IDLE_VALUE = PORT_C_IDLE_VALUE
            IoInterface.FT_MPSSE_HIGH_BUS_IDLE_DIR = Me.DEFAULT_FT_MPSSE_HIGH_BUS_IDLE_DIR
            IoInterface.FT_MPSSE_LOW_BUS_IDLE_VALUE = Me.PORT_D_IDLE_VALUE
            IoInterface.FT_MPSSE_LOW_BUS_IDLE_DIR = DEFAULT_FT_MPSSE_LOW_BUS_IDLE_DIR
            IoInterfaceLevShift.FT_MPSSE_HIGH_BUS_IDLE_VALUE = Me.DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_VALUE
            IoInterfaceLevShift.FT_MPSSE_HIGH_BUS_IDLE_DIR = Me.DEFAULT_FT_MPSSE_LEV_SHIFT_HIGH_BUS_IDLE_DIR
            IoInterfaceLevShift.FT_MPSSE_LOW_BUS_IDLE_VALUE = DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_VALUE
            IoInterfaceLevShift.FT_MPSSE_LOW_BUS_IDLE_DIR = DEFAULT_FT_MPSSE_LEV_SHIFT_LOW_BUS_IDLE_DIR
        End If

    End Sub

    ''' <summary>
    ''' Set the high byte (port C) default values.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub calculateGpioDefaultIdleValues()
        ' With ENABLE default 0 on bit 0 and GAINMODE default 1 on bit 1, this gives (0 << 0) + (1
        ' << 1) = &H2: standby and VGA mode at start-up. This matches the ENABLE and GAINMODE bit
        ' field defaults.
        PORT_C_IDLE_VALUE = ((GPIO_ENABLE_DEFAULT << GPIO_ENABLE_BIT_NUMBER) + (GPIO_GAINMODE_DEFAULT << GPIO_GAINMODE_BIT_NUMBER)) ' 0000 0010

        ' Nothing on port D.
        PORT_D_IDLE_VALUE = DEFAULT_FT_MPSSE_LOW_BUS_IDLE_VALUE ' 0000 1000
    End Sub

#End Region

#Region "Register and Bit Field Definitions and Creation Methods"
    ''' <summary>
    ''' Create a dictionary of all the registers minus their values.
    ''' These values will be retrieved from the GUI.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateRegisters()
        ' Registers.Add throws on a duplicate key, so CreateRegisters must run only once per
        ' instance.
        Registers.Add("Main", &H0)
    End Sub

    ''' <summary>
    ''' Create BitFields and their enumerations.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateBitFields()

        ' VGA1GAIN
        AddBitField(VGA1GAIN, 3) 'last bit = default
        AddBitFieldValue(VGA1GAIN, &H0, "12.0dB")
        AddBitFieldValue(VGA1GAIN, &H1, "14.5dB")
        AddBitFieldValue(VGA1GAIN, &H2, "16.5dB")
        AddBitFieldValue(VGA1GAIN, &H3, "18.5dB")

        ' VGA1AGCSET
        AddBitField(VGA1AGCSET, 7) 'last bit = default
        AddBitFieldValue(VGA1AGCSET, &H0, "62.5mV/-24dBV")
        AddBitFieldValue(VGA1AGCSET, &H1, "88.0mV/-21dBV")
        AddBitFieldValue(VGA1AGCSET, &H2, "125mV/-18dBV")
        AddBitFieldValue(VGA1AGCSET, &H3, "176mV/-15dBV")
        AddBitFieldValue(VGA1AGCSET, &H4, "250mV/-12dBV")
        AddBitFieldValue(VGA1AGCSET, &H5, "353mV/-9dBV")
        AddBitFieldValue(VGA1AGCSET, &H6, "500mV/-6dBV")
        AddBitFieldValue(VGA1AGCSET, &H7, "707mV/-3dBV")

        ' VGA2GAIN
        AddBitField(VGA2GAIN, 3) 'last bit is deafult
        AddBitFieldValue(VGA2GAIN, &H0, "12.0dB")
        AddBitFieldValue(VGA2GAIN, &H1, "14.5dB")
        AddBitFieldValue(VGA2GAIN, &H2, "16.5dB")
        AddBitFieldValue(VGA2GAIN, &H3, "18.5dB")

        ' VGA2AGCSET
        AddBitField(VGA2AGCSET, 7) 'last bit is deafult
        AddBitFieldValue(VGA2AGCSET, &H0, "62.5mV/-24dBV")
        AddBitFieldValue(VGA2AGCSET, &H1, "88.0mV/-21dBV")
        AddBitFieldValue(VGA2AGCSET, &H2, "125mV/-18dBV")
        AddBitFieldValue(VGA2AGCSET, &H3, "176mV/-15dBV")
        AddBitFieldValue(VGA2AGCSET, &H4, "250mV/-12dBV")
        AddBitFieldValue(VGA2AGCSET, &H5, "353mV/-9dBV")
        AddBitFieldValue(VGA2AGCSET, &H6, "500mV/-6dBV")
        AddBitFieldValue(VGA2AGCSET, &H7, "707mV/-3dBV")

        ' VGA2Sw
        AddBitField(VGA2SW, 0) 'last bit is deafult
        AddBitFieldValue(VGA2SW, &H0, "VGA2 INA")
        AddBitFieldValue(VGA2SW, &H1, "VGA2 INB")

        ' ENABLE
        AddBitField(ENABLE, 0) 'last bit is deafult
        AddBitFieldValue(ENABLE, &H0, "Standby")
        AddBitFieldValue(ENABLE, &H1, "Enable")

        ' GAINMODE
        AddBitField(GAINMODE, 1) 'last bit is deafult
        AddBitFieldValue(GAINMODE, &H1, "VGA Mode")
        AddBitFieldValue(GAINMODE, &H0, "AGC Mode")

    End Sub

    ''' <summary>
    ''' Interface to allow access to a DataBindingSource.
    ''' </summary>
    ''' <param name="fieldName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDataBindingSource(ByRef fieldName As String) As BindingSource
        ' Throws KeyNotFoundException for a name not created in CreateBitFields. Use the VGA1GAIN
        ' to GAINMODE name properties as keys.
        Return BitFields(fieldName).BindingSource
    End Function

    ''' <summary>
    ''' Add a bitField to the BitFields Dictionary
    ''' </summary>
    ''' <param name="fieldName"></param>
    ''' <param name="defaultValue"></param>
    ''' <remarks></remarks>
    Private Sub AddBitField(ByRef fieldName As String, ByRef defaultValue As Byte)
        BitFields.Add(fieldName, New BitField(fieldName, defaultValue))
    End Sub

    ''' <summary>
    ''' Add a value to a bitfields enumList.
    ''' This assumes the bitfield has indeed been defined prior to this call.
    ''' </summary>
    ''' <param name="fieldName"></param>
    ''' <param name="digitalValue"></param>
    ''' <param name="enumString"></param>
    ''' <remarks></remarks>
    Private Sub AddBitFieldValue(ByRef fieldName As String, ByRef digitalValue As Byte, ByRef enumString As String)

        ' fieldName must already have been added by AddBitField, or the lookup throws
        ' KeyNotFoundException.
        BitFields.Item(fieldName).AddBitFieldValue(digitalValue, enumString)
    End Sub

#End Region

#Region "F1280 Registers and Bit Fields"
    ' Port C GPIO Pins
    Private PORT_C_IDLE_VALUE As Byte
    Private PORT_D_IDLE_VALUE As Byte

    ' PORT BIT NUMBER DECLARATIONS
    ' PORT C
    Private Const GPIO_ENABLE_BIT_NUMBER As Byte = &H0
    Private Const GPIO_GAINMODE_BIT_NUMBER As Byte = &H1

    Private Const SPI_CS0_BIT_NUMBER As Byte = &H3

    Private Const SPI_MOSI_BIT_NUMBER As Byte = &H1
    Private Const SPI_SCLK_BIT_NUMBER As Byte = 0
    Private Const SPI_MISO_BIT_NUMBER As Byte = 2

    ' PORT BIT DEFAULT VALUES
    Private Const GPIO_ENABLE_DEFAULT As Byte = &H0
    Private Const GPIO_GAINMODE_DEFAULT As Byte = &H1

    Private Const SPI_CS0_DEFAULT As Byte = &H1
    Private Const SPI_MOSI_DEFAULT As Byte = &H0
    Private Const SPI_SCLK_DEFAULT As Byte = &H0
    Private Const SPI_MISO_DEFAULT As Byte = &H0

    ''' <summary>
    ''' GPIO Utility Property.
    ''' </summary>
    ''' <param name="value">Boolean</param>
    ''' <remarks></remarks>
    Public Sub SetGpioEnable(ByRef value As Boolean)
        ' Sets bit 0 of the high byte (port C), which is the enable pin. The chip idles in standby
        ' when this bit is 0.
        IoInterface.SetPortCHighByteBitValue(value, GPIO_ENABLE_BIT_NUMBER)
    End Sub
    ''' <summary>
    '''  GPIO Utility Property.
    ''' </summary>
    ''' <param name="value">Boolean</param>
    ''' <remarks></remarks>
    Public Sub SetGpioGainMode(ByRef value As Boolean)
        ' Sets bit 1 of the high byte (port C), the gain mode pin. It idles at 1, VGA mode.
        IoInterface.SetPortCHighByteBitValue(value, GPIO_GAINMODE_BIT_NUMBER)
    End Sub

    ''' <summary>
    ''' Write one byte to the F1280 on the FPB_GDB8.
    ''' Note that there is one spi interface, CS0.
    ''' </summary>
    ''' <param name="vga1Gain"></param>
    ''' <param name="vga1AGCSet"></param>
    ''' <param name="vga2Gain"></param>
    ''' <param name="vga2AGCSet"></param>
    ''' <param name="vga2sw"></param>
    ''' <remarks></remarks>
    Public Sub WriteSerialByteSpi(ByRef vga1Gain As Byte, ByRef vga1AGCSet As Byte, ByRef vga2Gain As Byte, ByRef vga2AGCSet As Byte, ByRef vga2sw As Byte)

        ' Configure the SPI Clock.
        If (ClockFrequencyMHz <> pvt_writeClockFrequencyMHz) Then
            ClockFrequencyMHz = pvt_writeClockFrequencyMHz
        End If

        Dim byteArray As Byte() = New Byte(1) {}
        Dim byteArrayLength As Byte() = New Byte(1) {}
        ' Packs the first 8 bits sent. Bit 7 is always 1. Each 3-bit AGC field is mirrored, so its
        ' bit 0 lands in the highest slot: vga1AGCSet fills bits 6..4 and vga2AGCSet fills bits
        ' 3..1, and vga2sw bit 0 goes to bit 0. Example: both AGC fields at 7 and vga2sw 0 gives
        ' &H80 Or &H70 Or &HE = &HFE; vga1AGCSet 1 alone sets only bit 6, giving &HC0.
        byteArray(0) = &H80 Or ((vga1AGCSet And &H1) << 6) Or ((vga1AGCSet And &H2) << 4) Or ((vga1AGCSet And &H4) << 2) Or ((vga2AGCSet And &H1) << 3) Or ((vga2AGCSet And &H2) << 1) Or ((vga2AGCSet And &H4) >> 1) Or (vga2sw And &H1)
        ' Only the top 4 bits matter, because byteArrayLength(1) is 4 and command &H13 clocks bits
        ' out MSB first. Each gain field is mirrored the same way: vga1Gain fills bits 7..6 and
        ' vga2Gain fills bits 5..4. Example: vga1Gain 2 and vga2Gain 1 give &H40 Or &H20 = &H60;
        ' both at 3 give &HF0.
        byteArray(1) = ((vga1Gain And &H1) << 7) Or ((vga1Gain And &H2) << 5) Or ((vga2Gain And &H1) << 5) Or ((vga2Gain And &H2) << 3)
        byteArrayLength(0) = 8
        byteArrayLength(1) = 4
        ' &H13 is the MPSSE "clock bits out, MSB first, falling edge" command. The &H1B default is
        ' the LSB-first form of it, which would send the low bits of each byte and break the
        ' packing above.
        WriteSpiBits(byteArray, byteArrayLength, FtdiMpsseSpi.ChipSelect.Cs0, True, &H13)
    End Sub

    ''' <summary>
    ''' Write the number of bits contained in byte array.
    ''' </summary>
    ''' <param name="byteArray">Number of bits read must be parameters.</param>
    ''' <param name="byteArrayLength">Array of number of bits to write for each corresponding byte.</param>
    ''' <remarks>Used to stream data into 0, 1 or 2 daisy chained devices.</remarks>
    Public Sub WriteSpiBits(ByRef byteArray As Byte(), ByRef byteArrayLength As Byte(), ByRef chipSelectPin As FtdiMpsseSpi.ChipSelect, Optional ByVal writeEndChipSelect As Boolean = True, Optional ByVal mpsseDataCmd As Byte = &H1B)

        Dim intChipSelect As Byte = chipSelectPin
        ' The chip select enum value is used as a bit mask on the low GPIO byte. Clearing it from
        ' the idle value pulls only that line low and leaves the clock and data lines at their
        ' idle levels.
        Dim FrontRunningCs0LowVal As Byte = (IoInterface.FT_MPSSE_LOW_BUS_IDLE_VALUE And (Not intChipSelect)) 'Set CS0
        Dim FrontRunningCs0HighVal As Byte = IoInterface.FT_MPSSE_LOW_BUS_IDLE_VALUE 'Set CS0

        Dim numBytesInCmd As UInt32
        If writeEndChipSelect Then
            ' 9 bytes are three 3-byte GPIO commands before the data, 3 bytes per data byte, 36
            ' bytes are twelve GPIO commands holding the chip select low, 3 bytes raise it again,
            ' and 1 byte is the &H87. Example: two data bytes give 9+6+36+3+1 = 55, or 16 without
            ' the closing chip select.
            numBytesInCmd = 9 + 3 * byteArray.Length() + 36 + 3 + 1
        Else
            ' With no closing chip select the line is left low after the data, so a following call
            ' can extend the same frame, as for daisy-chained devices.
            numBytesInCmd = 9 + 3 * byteArray.Length() + 1
        End If
        ' VB array bounds are inclusive, so this holds exactly numBytesInCmd bytes, and the &H87
        ' falls on the last index.
        Dim mpsseWriteBitsCmd(numBytesInCmd - 1) As Byte

        Dim startIndex As Integer = 0

        ' Manually consume the Front Running edge by writing an appropriate command string to the MPSSE.
        ' Explicitly, we're only using low byte GPIO so send 1-byte 0x80 commands
        ' The low GPIO byte is transferred least significant bit first.
        For cnt As Integer = 1 To 3
            mpsseWriteBitsCmd(startIndex) = &H80                              ' Write Low GPIO Byte command.
            startIndex = startIndex + 1
            mpsseWriteBitsCmd(startIndex) = FrontRunningCs0LowVal            ' Set low GPIO value.
            startIndex = startIndex + 1
            mpsseWriteBitsCmd(startIndex) = IoInterface.FT_MPSSE_LOW_BUS_IDLE_DIR   ' Set low GPIO direction.
            startIndex = startIndex + 1
        Next

        ' Write command string.
        For cnt As Integer = 0 To byteArray.Length() - 1
            mpsseWriteBitsCmd(startIndex) = mpsseDataCmd               ' Write bits command.
            startIndex = startIndex + 1
            ' The MPSSE length field is bits minus one, so each entry of byteArrayLength must be 1
            ' to 8. A zero gives -1, which does not fit a Byte.
            mpsseWriteBitsCmd(startIndex) = byteArrayLength(cnt) - 1   ' Length of write in bits minus 1.
            startIndex = startIndex + 1
            mpsseWriteBitsCmd(startIndex) = byteArray(cnt)            ' Bits to write.
            startIndex = startIndex + 1
        Next

        If writeEndChipSelect Then
            ' Manually consume the back end and disable CS0 by writing an appropriate command string to the MPSSE.
            ' Explicitly, we're only using low byte GPIO so send 1-byte 0x80 commands
            ' The low GPIO byte is transferred least significant bit first.
            For cnt As Integer = 1 To 3 * 4
                mpsseWriteBitsCmd(startIndex) = &H80                              ' Write Low GPIO Byte command.
                startIndex = startIndex + 1
                mpsseWriteBitsCmd(startIndex) = FrontRunningCs0LowVal            ' Set low GPIO value.
                startIndex = startIndex + 1
                mpsseWriteBitsCmd(startIndex) = IoInterface.FT_MPSSE_LOW_BUS_IDLE_DIR   ' Set low GPIO direction.
                startIndex = startIndex + 1
            Next

            mpsseWriteBitsCmd(startIndex) = &H80                              ' Write Low GPIO Byte command.
            startIndex = startIndex + 1
            mpsseWriteBitsCmd(startIndex) = FrontRunningCs0HighVal            ' Set low GPIO value.
            startIndex = startIndex + 1
            mpsseWriteBitsCmd(startIndex) = IoInterface.FT_MPSSE_LOW_BUS_IDLE_DIR   ' Set low GPIO direction.
            startIndex = startIndex + 1
        End If


        '' Send immediate.
        mpsseWriteBitsCmd(startIndex) = &H87                              ' Send Answer Back command.

        Dim rxBytesAvailable As UInt32 = 0
        ' Stale receive bytes are flushed before writing. If any remain after the flush, the call
        ' throws rather than mixing old data into the new transfer.
        IoInterface.GetNumberRxBytesAvailable(rxBytesAvailable)
        If rxBytesAvailable > 0 Then
            ' Drain the Rx buffer if there is anything remaining in there.
            IoInterface.flushBuffer()
            rxBytesAvailable = 0
            IoInterface.GetNumberRxBytesAvailable(rxBytesAvailable)
            If rxBytesAvailable > 0 Then
                ' If there are bytes left in Rx buffer then throw an exception.
                Throw New System.Exception("ftdiMpsseSpi.m Bytes left in Rx buffer after buffer flush.")
            End If
        End If

        IoInterface.WriteBytes(mpsseWriteBitsCmd, mpsseWriteBitsCmd.Length())

        ' Sleep(0) only gives up the rest of the time slice. It does not wait for the transfer to
        ' finish.
        Threading.Thread.Sleep(0)

        rxBytesAvailable = 0
        IoInterface.GetNumberRxBytesAvailable(rxBytesAvailable)
        If rxBytesAvailable > 0 Then
            ' Drain the Rx buffer if there is anything remaining in there.
            IoInterface.flushBuffer()
        End If

        rxBytesAvailable = 0
        IoInterface.GetNumberRxBytesAvailable(rxBytesAvailable)
        If rxBytesAvailable > 0 Then
            ' If there are bytes left in Rx buffer then throw an exception.
            Throw New System.Exception("ftdiMpsseSpi.m Bytes left in Rx buffer after buffer flush.")
        End If

    End Sub


#End Region

End Class
