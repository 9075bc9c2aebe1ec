' Runs a Windows Forms front end for an evaluation board reached through a dual-channel FTDI USB
' adapter. Load fills the clock lists, and Shown builds the F1280 object, binds each group of
' three combo boxes to one of its bit-field sources, applies the defaults and starts adapter
' polling. When a poll sees the device count change, it rescans serial numbers and then pushes
' every value to the board. Each value handler calls OpenBoard, writes its value and re-arms
' tmrAutoClose, so the adapter is opened on demand and closed again when idle. The flags
' GUI_DISPLAYED, VALID_ADAPTER_CONNECTED and SETTING_DEFAULT_VALUES let the handlers that fire
' during setup or bulk changes return without touching hardware.
Imports F1280.FTD2XX.FTDI

Public Class Form1
    Private Const PRODUCT_NAME As String = "F1280"
    Private Const COMPANY_URL As String = "http://www.contoso.example"
    Private Const COMPANY_NAME As String = "Contoso Devices, Inc."
    Private Const MESSAGE_SEARCHING_USB_BOARDS As String = "Searching for connected USB interface boards.  Please wait..."
    Private Const MESSAGE_CONNECTED_USB_BOARDS As String = "USB Interface board connected."
    Private Const MESSAGE_NO_USB_BOARDS_DETECTED As String = "Please connect USB interface board."
    Private Const MESSAGE_NO_USB_DRIVER_DETECTED As String = "FTDI Drivers not found.  Please click the Help menu then select Install Drivers."
    ''' <summary>
    ''' Applied to tmrDutConnection in Load, so the adapter is polled every 2.5 seconds, but only
    ''' after Shown enables the timer.
    ''' </summary>
    Private Const USB_HARDWARE_SCAN_INTERVAL_MS As Integer = 2500
    ''' <summary>
    ''' Set True only when a scan returns at least one serial number. Every handler that writes to
    ''' the board checks it first.
    ''' </summary>
    Private VALID_ADAPTER_CONNECTED As Boolean = False
    ''' <summary>
    ''' True only while btnSetDefaults_Click moves the selections, so each cbRegDig_ handler skips
    ''' its own write and a single update-all follows instead.
    ''' </summary>
    Private SETTING_DEFAULT_VALUES As Boolean = False

    Private _f1280 As F1280
    Private _dutTimer As Timer

    ''' <summary>
    ''' Starts at -1 so that the first poll with a valid driver handle differs from any count,
    ''' including zero, and always triggers a scan.
    ''' </summary>
    Private _connectedInterfaceCount As Integer = -1

    ''' <summary>
    ''' Starts True so that the first OpenBoard passes the SPI setup flag. It is set again whenever
    ''' the selected adapter changes.
    ''' </summary>
    Private needsSpiConfiguration As Boolean = True

    ''' <summary>
    ''' Set last in Form1_Shown. Until then, selection events raised by binding and defaults, and
    ''' the update-all reached from btnSetDefaults_Click, return without opening the board.
    ''' </summary>
    Private GUI_DISPLAYED As Boolean = False

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.elmerex
        Me.pbCompanyLogo.Image = My.Resources.elmerex_logomark_l_clearspace
        toolStrLblWebLink.Text = COMPANY_URL
        For Each tab As TabPage In tabMainForm.TabPages
            tabMainForm.TabPages(tab.Name).Show()
        Next

        ' Only the interval is set here. Polling begins when Form1_Shown enables the timer, after
        ' _f1280 exists.
        tmrDutConnection.Interval = USB_HARDWARE_SCAN_INTERVAL_MS

        cbChipWriteMHz.Items.Add("0.001")
        cbChipWriteMHz.Items.Add("0.01")
        cbChipWriteMHz.Items.Add("0.1")
        cbChipWriteMHz.Items.Add("0.2")
        cbChipWriteMHz.Items.Add("0.5")
        cbChipWriteMHz.Items.Add("1.0")
        cbChipWriteMHz.Items.Add("2.0")
        cbChipWriteMHz.Items.Add("5.0")
        cbChipWriteMHz.Items.Add("10.0")

        cbChipReadMHz.Items.Add("0.001")
        cbChipReadMHz.Items.Add("0.01")
        cbChipReadMHz.Items.Add("0.1")
        cbChipReadMHz.Items.Add("0.2")
        cbChipReadMHz.Items.Add("0.5")
        cbChipReadMHz.Items.Add("1.0")
        cbChipReadMHz.Items.Add("2.0")
        cbChipReadMHz.Items.Add("5.0")
        cbChipReadMHz.Items.Add("10.0")

        ' Index 2 selects "0.1". The change handlers fire, but _f1280 is still Nothing, so no rate
        ' reaches it here; OpenBoard applies the selection on its first configuring open.
        cbChipWriteMHz.SelectedIndex = 2
        cbChipReadMHz.SelectedIndex = 2
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' These two configurations only seed the constructor. OpenBoard later builds fresh ones
        ' from the serial number chosen in cbAdapterSerialNumbers.
        Dim options1 = New IDTftdi.FTDI_BOARD_CONFIGURATION With {.FT_MODEL = FT_DEVICE.FT_DEVICE_2232H,
        .FT_DESCRIPTION = IDTftdi.FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_A,
        .FT_SPECIFY_SERIAL_NUMBER = True,
        .FT_DESIRED_SERIAL = ""}
        Dim options2 = New IDTftdi.FTDI_BOARD_CONFIGURATION With {.FT_MODEL = FT_DEVICE.FT_DEVICE_2232H,
        .FT_DESCRIPTION = IDTftdi.FT_ZALNORIA_DESCRIPTION.DUAL_RS232_HS_B,
        .FT_SPECIFY_SERIAL_NUMBER = True,
        .FT_DESIRED_SERIAL = ""}
        _f1280 = New F1280(options1, options2)
        ' Bindings must exist before the defaults run, because btnSetDefaults_Click selects items
        ' inside the bound lists. Polling and GUI_DISPLAYED come last, so hardware access starts
        ' with the first poll rather than during setup.
        AddBindings()
        btnSetDefaults_Click(sender, e)
        tmrDutConnection.Enabled = True
        GUI_DISPLAYED = True
    End Sub

    Private Sub AddBindings()

        AddBindingToKeyAndValue(_f1280.VGA1GAIN, cbVGA1Gain, cbRegVal_VGA1Gain, cbRegDig_VGA1Gain)
        AddBindingToKeyAndValue(_f1280.VGA1AGCSET, cbVGA1AGCSet, cbRegVal_VGA1AGCSet, cbRegDig_VGA1AGCSet)
        AddBindingToKeyAndValue(_f1280.VGA2GAIN, cbVGA2Gain, cbRegVal_VGA2Gain, cbRegDig_VGA2Gain)
        AddBindingToKeyAndValue(_f1280.VGA2AGCSET, cbVGA2AGCSet, cbRegVal_VGA2AGCSet, cbRegDig_VGA2AGCSet)
        AddBindingToKeyAndValue(_f1280.VGA2SW, cbVGA2Sw, cbRegVal_VGA2Sw, cbRegDig_VGA2Sw)
        AddBindingToKeyAndValue(_f1280.GAINMODE, cbGainMode, cbRegVal_GainMode, cbRegDig_GainMode)
        AddBindingToKeyAndValue(_f1280.ENABLE, cbEnable, cbRegVal_Enable, cbRegDig_Enable)
    End Sub

    ''' <summary>
    ''' The three boxes share one data-source object, so WinForms keeps them on the same position.
    ''' Picking an entry in any one moves the other two and raises the cbRegDig_ handlers that write
    ''' the board. The digital box swaps the members: for a pair such as (3, "text") it displays 3,
    ''' while the other two display "text".
    ''' </summary>
    Private Sub AddBindingToKeyAndValue(ByRef fieldName As String, ByRef cbDataSelection As ComboBox, ByRef cbFunctionalValue As ComboBox, ByRef cbDigitalValue As ComboBox)
        Dim fieldSource = _f1280.GetDataBindingSource(fieldName)
        cbDataSelection.DataSource = fieldSource
        cbDataSelection.DisplayMember = "Value"
        cbDataSelection.ValueMember = "Key"

        cbFunctionalValue.DataSource = fieldSource
        cbFunctionalValue.DisplayMember = "Value"
        cbFunctionalValue.ValueMember = "Key"

        cbDigitalValue.DataSource = fieldSource
        cbDigitalValue.DisplayMember = "Key"
        cbDigitalValue.ValueMember = "Value"
    End Sub

    ''' <summary>
    ''' Application.Exit raises FormClosing with CloseReason.ApplicationExitCall, not UserClosing,
    ''' so the prompt in Form1_FormClosing is not shown a second time.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Using center = New CenteredMessageBox(Me)
            If MessageBox.Show("Are you sure you want to exit?", "Exit Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Application.Exit()
            End If
        End Using
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim message As String = "F1280 Evaluation Software" & vbCrLf & "Version " & Application.ProductVersion & vbCrLf &
            "Copyright 2021 Contoso Devices, Inc." & vbCrLf & "All rights reserved." & vbCrLf & vbCrLf &
            "http://www.contoso.example"
        Using center = New CenteredMessageBox(Me)
            MessageBox.Show(message, "F1280 Evaluation Software")
        End Using
    End Sub

    ''' <summary>
    ''' Any exception from launching the link, such as a missing browser, is swallowed so that the
    ''' click does nothing.
    ''' </summary>
    Private Sub pbCompanyLogo_Click(sender As Object, e As EventArgs) Handles pbCompanyLogo.Click, toolStrLblWebLink.Click
        ' User clicked on the company logo or URL toolstrip hyperlink
        Try
            Process.Start(COMPANY_URL)
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until Form1_Shown has built _f1280. A rescan happens only when the reported
    ''' device count differs from the last one stored. For example, a drop from 2 to 0 closes the
    ''' open adapter, lists "None" and stores 0, so later ticks at 0 do nothing.
    ''' </summary>
    Private Sub tmrDutConnection_Tick(sender As Object, e As EventArgs) Handles tmrDutConnection.Tick

        If Not IsNothing(_f1280) Then
            Try
                If _f1280.HasValidDriverHandle Then
                    Dim numConnectedDevices As UInteger = 0
                    _f1280.GetNumberOfConnectedDevices(numConnectedDevices)

                    ' Any open handle is closed before the rescan, because the device it refers to
                    ' may be the one that went away.
                    If _connectedInterfaceCount <> numConnectedDevices Then
                        If _f1280.IsOpen() Then
                            _f1280.Close()
                        End If
                        UpdateInterfaceSerialNumberComboBox()
                        ' The count is stored only after the rescan completes. If the tick throws
                        ' first, the stored count is unchanged and the next tick retries.
                        _connectedInterfaceCount = numConnectedDevices
                    End If
                Else
                    ' Without a driver handle, this branch rewrites the list and the status text
                    ' on every tick.
                    VALID_ADAPTER_CONNECTED = False
                    cbAdapterSerialNumbers.Items.Clear()
                    cbAdapterSerialNumbers.Items.Add("USB Interface Drivers Not Found")
                    cbAdapterSerialNumbers.SelectedIndex = 0
                    toolStrLblConnectionStatus.Text = MESSAGE_NO_USB_DRIVER_DETECTED
                End If
            Catch ex As Exception
                ' Only the status bar reports the failure. Polling continues on the next tick.
                toolStrLblConnectionStatus.Text = "Unable to poll the FTDI USB Device for number of connected devices."
            End Try
        End If
    End Sub


    ''' <summary>
    ''' A failed scan is treated the same as finding no adapters.
    ''' </summary>
    Private Sub UpdateInterfaceSerialNumberComboBox()

        toolStrLblConnectionStatus.Text = MESSAGE_SEARCHING_USB_BOARDS
        ' Forces the status strip to repaint before the scan runs on the UI thread; otherwise the
        ' searching message would not appear until afterwards.
        mainStatusStrip.Refresh()

        Dim snArrayConfigured As String()
        Try
            snArrayConfigured = _f1280.GetSerialNumberArrayConfiguredDeviceType()
        Catch ex As Exception
            snArrayConfigured = {}
        End Try


        If snArrayConfigured.Length > 0 Then
            cbAdapterSerialNumbers.Items.Clear()
            For Each sn As String In snArrayConfigured
                cbAdapterSerialNumbers.Items.Add(sn)
            Next
            ' Setting the index raises cbAdapterSerialNumbers_SelectedIndexChanged, which closes
            ' any open handle and marks SPI for reconfiguration before the update-all below opens
            ' the first listed adapter.
            cbAdapterSerialNumbers.SelectedIndex = 0
            VALID_ADAPTER_CONNECTED = True
            toolStrLblConnectionStatus.Text = MESSAGE_CONNECTED_USB_BOARDS

            ' VALID_ADAPTER_CONNECTED must already be True here, or the update-all and every
            ' handler it calls would return without writing.
            btnUpdateAll_Click(btnUpdateAll, New EventArgs)
        Else
            VALID_ADAPTER_CONNECTED = False
            cbAdapterSerialNumbers.Items.Clear()
            cbAdapterSerialNumbers.Items.Add("None")
            cbAdapterSerialNumbers.SelectedIndex = 0
            toolStrLblConnectionStatus.Text = MESSAGE_NO_USB_BOARDS_DETECTED
        End If
    End Sub

    ''' <summary>
    ''' Stops the auto-close because nothing is left open. Setting the flag makes the next OpenBoard
    ''' redo the SPI setup for the adapter just chosen.
    ''' </summary>
    Private Sub cbAdapterSerialNumbers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAdapterSerialNumbers.SelectedIndexChanged
        If GUI_DISPLAYED Then
            If _f1280.IsOpen() Then
                Try
                    _f1280.Close()
                Catch ex As Exception
                End Try
            End If
            tmrAutoClose.Enabled = False
            ' The next OpenBoard builds and configures the adapter now selected.
            needsSpiConfiguration = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the adapter a second after its last access. The next access opens it again through
    ''' OpenBoard.
    ''' </summary>
    Private Sub tmrAutoClose_Tick(sender As Object, e As EventArgs) Handles tmrAutoClose.Tick
        ' Disabled first so that the countdown fires once. Only the next OpenBoard or write
        ' re-arms it.
        tmrAutoClose.Enabled = False
        If _f1280.IsOpen() Then
            _f1280.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the board once, then writes the Enable GPIO, the gain-mode GPIO and finally the serial
    ''' word that carries all five fields. Each of those handlers calls OpenBoard again; with the
    ''' board already open, that call only restarts the auto-close countdown.
    ''' </summary>
    Private Sub btnUpdateAll_Click(sender As Object, e As EventArgs) Handles btnUpdateAll.Click
        If GUI_DISPLAYED Then
            If VALID_ADAPTER_CONNECTED Then
                Try
                    OpenBoard()
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to open the USB Interface board.")
                    End Using
                    Exit Sub
                End Try
                cbRegDig_Enable_SelectedIndexChanged(sender, e)
                cbRegDig_GainMode_SelectedIndexChanged(sender, e)

                SerialPort_SelectedIndexChanged(sender, e)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns without doing anything when nothing is selected or the selection is "None" (matched
    ''' case-insensitively). Exceptions from Open reach the caller. In that case tmrAutoClose stays
    ''' disabled, because the re-enable at the end is never reached.
    ''' </summary>
    Public Sub OpenBoard()

        If GUI_DISPLAYED Then
            If (cbAdapterSerialNumbers.SelectedIndex > -1 AndAlso String.Compare(cbAdapterSerialNumbers.Items(cbAdapterSerialNumbers.SelectedIndex).ToString(), "NONE", True) <> 0) Then
                ' Holds the countdown off while the open runs, so the countdown restarts from the
                ' end of this call.
                tmrAutoClose.Enabled = False
                If Not _f1280.IsOpen() Then
                    Dim options1 As New IDTftdi.FTDI_BOARD_CONFIGURATION
                    Dim options2 As New IDTftdi.FTDI_BOARD_CONFIGURATION
                    options1.FT_SPECIFY_SERIAL_NUMBER = True
                    ' Each channel is addressed by the selected serial number plus a suffix. For
                    ' example, "FT1234" becomes "FT1234A" for the first channel and "FT1234B" for
                    ' the second.
                    options1.FT_DESIRED_SERIAL = String.Concat(cbAdapterSerialNumbers.Items(cbAdapterSerialNumbers.SelectedIndex).ToString(), "A")
                    options1.FT_MODEL = FT_DEVICE.FT_DEVICE_2232H
                    options1.FT_DESCRIPTION = IDTftdi.FT_ZALNORIA_DESCRIPTION.AUTOMATIC
                    options2.FT_SPECIFY_SERIAL_NUMBER = True
                    options2.FT_DESIRED_SERIAL = String.Concat(cbAdapterSerialNumbers.Items(cbAdapterSerialNumbers.SelectedIndex).ToString(), "B")
                    options2.FT_MODEL = FT_DEVICE.FT_DEVICE_2232H
                    options2.FT_DESCRIPTION = IDTftdi.FT_ZALNORIA_DESCRIPTION.AUTOMATIC

                    ' The SPI setup flag is passed as True on the first open and after another
                    ' adapter is selected. If Open throws, the flag stays True and the next open
                    ' configures SPI again.
                    If needsSpiConfiguration Then
                        _f1280.Open(options1, options2, True)
                        ' The clock rates from the combo boxes are pushed only after a configuring
                        ' open that actually left the adapter open.
                        If _f1280.IsOpen AndAlso cbChipWriteMHz.SelectedIndex > -1 Then
                            _f1280.WriteFrequencyMHz = Convert.ToDouble(cbChipWriteMHz.Items(cbChipWriteMHz.SelectedIndex))
                            _f1280.ReadFrequencyMHz = Convert.ToDouble(cbChipWriteMHz.Items(cbChipReadMHz.SelectedIndex))
                        End If
                        needsSpiConfiguration = False
                    Else
                        _f1280.Open(options1, options2, False)
                    End If
                End If
                ' Re-armed on every call, so each access postpones the close.
                tmrAutoClose.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each byte is the Key of the pair selected in a digital box, which is the code displayed
    ''' there. All five are sent together in one call, so changing any single box rewrites the whole
    ''' word.
    ''' </summary>
    Private Sub SerialPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRegDig_VGA2Sw.SelectedIndexChanged, cbRegDig_VGA2Gain.SelectedIndexChanged, cbRegDig_VGA2AGCSet.SelectedIndexChanged, cbRegDig_VGA1Gain.SelectedIndexChanged, cbRegDig_VGA1AGCSet.SelectedIndexChanged
        If GUI_DISPLAYED Then
            If VALID_ADAPTER_CONNECTED AndAlso Not SETTING_DEFAULT_VALUES Then
                Dim vga1Gain As Byte = CType(cbRegDig_VGA1Gain.Items(cbRegDig_VGA1Gain.SelectedIndex), KeyValuePair(Of Byte, String)).Key

                Dim vga1AGCSet As Byte = CType(cbRegDig_VGA1AGCSet.Items(cbRegDig_VGA1AGCSet.SelectedIndex), KeyValuePair(Of Byte, String)).Key

                Dim vga2Gain As Byte = CType(cbRegDig_VGA2Gain.Items(cbRegDig_VGA2Gain.SelectedIndex), KeyValuePair(Of Byte, String)).Key

                Dim vga2AGCSet As Byte = CType(cbRegDig_VGA2AGCSet.Items(cbRegDig_VGA2AGCSet.SelectedIndex), KeyValuePair(Of Byte, String)).Key

                Dim vga2Sw As Byte = CType(cbRegDig_VGA2Sw.Items(cbRegDig_VGA2Sw.SelectedIndex), KeyValuePair(Of Byte, String)).Key

                Try
                    OpenBoard()
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to open the USB Interface board.")
                    End Using
                    Exit Sub
                End Try
                ' The countdown is stopped for the write and restarted after it, even when the
                ' write fails, so the adapter still closes once it is idle.
                tmrAutoClose.Enabled = False
                Try
                    _f1280.WriteSerialByteSpi(vga1Gain, vga1AGCSet, vga2Gain, vga2AGCSet, vga2Sw)
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to write the serial word to the USB Interface board.")
                    End Using
                End Try
                tmrAutoClose.Enabled = True
            End If
        End If
    End Sub

    Private Sub cbRegDig_Enable_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRegDig_Enable.SelectedIndexChanged
        If GUI_DISPLAYED Then
            If VALID_ADAPTER_CONNECTED AndAlso Not SETTING_DEFAULT_VALUES Then
                ' The Byte key converts to Boolean by VB rules: 0 gives False, and any nonzero key
                ' gives True.
                Dim enableValue As Boolean = CType(cbRegDig_Enable.Items(cbRegDig_Enable.SelectedIndex), KeyValuePair(Of Byte, String)).Key
                Try
                    OpenBoard()
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to open the USB Interface board.")
                    End Using
                    Exit Sub
                End Try
                tmrAutoClose.Enabled = False
                Try
                    _f1280.SetGpioEnable(enableValue)
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to write the GPIO Enable value to the USB Interface board.")
                    End Using
                End Try
                tmrAutoClose.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as the Enable handler: the selected Byte key becomes a Boolean (0 gives False,
    ''' nonzero gives True), the board is opened, the GPIO is written and the countdown is re-armed.
    ''' </summary>
    Private Sub cbRegDig_GainMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbRegDig_GainMode.SelectedIndexChanged
        If GUI_DISPLAYED Then
            If VALID_ADAPTER_CONNECTED AndAlso Not SETTING_DEFAULT_VALUES Then
                Dim gainModeValue As Boolean

                gainModeValue = CType(cbRegDig_GainMode.Items(cbRegDig_GainMode.SelectedIndex), KeyValuePair(Of Byte, String)).Key
                Try
                    OpenBoard()
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to open the USB Interface board.")
                    End Using
                    Exit Sub
                End Try
                tmrAutoClose.Enabled = False
                Try
                    _f1280.SetGpioGainMode(gainModeValue)
                Catch ex As Exception
                    Using center = New CenteredMessageBox(Me)
                        MessageBox.Show("Unable to write the GPIO DSA1_A value to the USB Interface board.")
                    End Using
                End Try
                tmrAutoClose.Enabled = True
            End If
        End If

    End Sub

    Private Sub InstallIODriversToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallIODriversToolStripMenuItem.Click
        Dim drvsHelp As New frmFtdiDriverHelp
        drvsHelp.ShowDialog()
    End Sub

    Private Sub EVBConnectionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EVBConnectionsToolStripMenuItem.Click
        Dim evbHelp As New f1280ConnectionHelp
        evbHelp.ShowDialog()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' Only closes started by the user, such as the title-bar button or Alt+F4, ask for
        ' confirmation. Answering No cancels the close.
        If System.Windows.Forms.CloseReason.UserClosing = e.CloseReason Then
            Using center = New CenteredMessageBox(Me)
                If MessageBox.Show("Are you sure you want to exit?", "Exit Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    e.Cancel = True
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' For each field, builds a pair from its DefaultValue and that value's text in
    ''' DataSourceDictionary. KeyValuePair compares by value, so assigning it as SelectedItem finds
    ''' the matching list entry, and the bound digital box follows. A default missing from the
    ''' dictionary throws, which lands in the catch.
    ''' </summary>
    Private Sub btnSetDefaults_Click(sender As Object, e As EventArgs) Handles btnSetDefaults.Click
        ' Suppresses the seven per-box writes that these selections would otherwise trigger.
        SETTING_DEFAULT_VALUES = True
        Try
            ' Go through each of the bit groups and change value
            cbRegVal_VGA1Gain.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.VGA1GAIN).DefaultValue, _f1280.BitFields(_f1280.VGA1GAIN).DataSourceDictionary(_f1280.BitFields(_f1280.VGA1GAIN).DefaultValue))
            cbRegVal_VGA1AGCSet.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.VGA1AGCSET).DefaultValue, _f1280.BitFields(_f1280.VGA1AGCSET).DataSourceDictionary(_f1280.BitFields(_f1280.VGA1AGCSET).DefaultValue))
            cbRegVal_VGA2Gain.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.VGA2GAIN).DefaultValue, _f1280.BitFields(_f1280.VGA2GAIN).DataSourceDictionary(_f1280.BitFields(_f1280.VGA2GAIN).DefaultValue))
            cbRegVal_VGA2AGCSet.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.VGA2AGCSET).DefaultValue, _f1280.BitFields(_f1280.VGA2AGCSET).DataSourceDictionary(_f1280.BitFields(_f1280.VGA2AGCSET).DefaultValue))
            cbRegVal_VGA2Sw.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.VGA2SW).DefaultValue, _f1280.BitFields(_f1280.VGA2SW).DataSourceDictionary(_f1280.BitFields(_f1280.VGA2SW).DefaultValue))
            cbRegVal_GainMode.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.GAINMODE).DefaultValue, _f1280.BitFields(_f1280.GAINMODE).DataSourceDictionary(_f1280.BitFields(_f1280.GAINMODE).DefaultValue))
            cbRegVal_Enable.SelectedItem = New KeyValuePair(Of Byte, String)(_f1280.BitFields(_f1280.ENABLE).DefaultValue, _f1280.BitFields(_f1280.ENABLE).DataSourceDictionary(_f1280.BitFields(_f1280.ENABLE).DefaultValue))

        Catch ex As Exception
            Using center = New CenteredMessageBox(Me)
                MessageBox.Show("Unable to set the default values.  Please contact your support engineer.")
            End Using
            ' Cleared before leaving, so the value handlers are not left muted after a failure.
            SETTING_DEFAULT_VALUES = False
            Exit Sub
        End Try
        SETTING_DEFAULT_VALUES = False

        ' A single update-all sends every default to the board. It does nothing if no adapter is
        ' connected or the form has not yet been shown.
        btnUpdateAll_Click(sender, e)
    End Sub

    Private Sub cbChipReadMHz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbChipReadMHz.SelectedIndexChanged
        If Not IsNothing(_f1280) Then
            If cbChipWriteMHz.SelectedIndex > -1 Then
                _f1280.ReadFrequencyMHz = Convert.ToDouble(cbChipReadMHz.Items(cbChipReadMHz.SelectedIndex).ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses the selected text, so "0.5" sets 0.5 MHz. Changes made before Form1_Shown builds
    ''' _f1280 are skipped, and OpenBoard applies the selection later.
    ''' </summary>
    Private Sub cbChipWriteMHz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbChipWriteMHz.SelectedIndexChanged
        If Not IsNothing(_f1280) Then
            If cbChipWriteMHz.SelectedIndex > -1 Then
                _f1280.WriteFrequencyMHz = Convert.ToDouble(cbChipWriteMHz.Items(cbChipWriteMHz.SelectedIndex).ToString())
            End If
        End If
    End Sub
End Class
