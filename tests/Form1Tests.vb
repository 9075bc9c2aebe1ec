Imports System.IO

''' <summary>
''' One test a job, through Form1 as the program starts it.
''' </summary>
<TestFixture>
Public Class Form1Tests
    Inherits BoardFixture

    <Test>
    Public Sub StartListsEachFieldInBothViewsOnTheDefaults()
        ' No adapter is listed, so every value shown comes from the defaults.
        StartForm()
        ' The boxes fill only once messages are pumped after Show, so the test waits for them.
        WaitFor(Function() form.cbVGA1Gain.Items.Count > 0)
        Assert.That(form.cbVGA1AGCSet.Items.Count, [Is].EqualTo(8))
        Assert.That(form.cbRegVal_GainMode.Items.Count, [Is].EqualTo(2))
        Dim shown = {form.cbVGA1Gain.Text, form.cbVGA1AGCSet.Text, form.cbVGA2Gain.Text, form.cbVGA2AGCSet.Text, form.cbVGA2Sw.Text, form.cbGainMode.Text, form.cbEnable.Text}
        ' Each box shows the text of its field's default entry.
        Assert.That(shown, [Is].EqualTo({"18.5dB", "707mV/-3dBV", "18.5dB", "707mV/-3dBV", "VGA2 INA", "VGA Mode", "Standby"}))
        ' The register views share a position in one BindingSource, so the value text and its
        ' digital value show the same entry, key 7.
        Assert.That(form.cbRegVal_VGA2AGCSet.Text, [Is].EqualTo("707mV/-3dBV"))
        Assert.That(form.cbRegDig_VGA2AGCSet.Text, [Is].EqualTo("7"))
        Assert.That(form.mainStatusStrip.Items.Contains(form.toolStrLblWebLink) AndAlso form.mainStatusStrip.Items.Contains(form.toolStrLblConnectionStatus))
    End Sub

    <Test>
    Public Sub DetectionListsTheAdaptersPluggedInAndSendsTheDefaults()
        ' Set up before the form starts, so the error box is closed as soon as it opens and its
        ' message is captured.
        Dim box = AnswerNextBox()
        ' With the variable unset, the driver's constructor throws the "Failed to load FTD2XX.DLL"
        ' message.
        Environment.SetEnvironmentVariable("FTD2XX_DEVICES", Nothing)
        StartForm()
        WaitFor(Function() form.cbAdapterSerialNumbers.Text = "USB Interface Drivers Not Found")
        StringAssert.Contains("Failed to load FTD2XX.DLL", box.Text)
        ' StartForm replaces the form field, and TearDown disposes only the latest form, so this
        ' one is disposed here.
        form.Dispose()

        Environment.SetEnvironmentVariable("FTD2XX_DEVICES", deviceFile)
        StartForm()
        WaitFor(Function() form.toolStrLblConnectionStatus.Text = "Please connect USB interface board.")
        ' An empty device file lists no adapter, and nothing is written.
        Assert.That(form.cbAdapterSerialNumbers.Text, [Is].EqualTo("None"))
        Assert.That(Printed(), Does.Not.Contain("write"))

        ' The file is read again at each count, so the next poll finds FT01 without a restart.
        File.WriteAllLines(deviceFile, {"FT01"})
        WaitFor(Function() Printed().Contains("13 07 FE 13 03 F0"))
        Assert.That(form.cbAdapterSerialNumbers.Text, [Is].EqualTo("FT01"))
        Assert.That(form.toolStrLblConnectionStatus.Text, [Is].EqualTo("USB Interface board connected."))
        ' InRange(0, …) requires the port C default to be found, and found before the SPI default
        ' word.
        Assert.That(Printed().IndexOf("FT01A write: 82 02 FF"), [Is].InRange(0, Printed().IndexOf("13 07 FE 13 03 F0")))
    End Sub

    <Test>
    Public Sub SelectingTheSecondAdapterWritesToItsChannels()
        StartConnected("FT01", "FT02")
        ' Selecting FT02 must move every write to its channels: B opens, and the word goes to A.
        form.cbAdapterSerialNumbers.SelectedIndex = 1
        form.cbVGA1Gain.SelectedIndex = 0
        StringAssert.Contains("FT02B open", Printed())
        StringAssert.Contains("FT02A write: 80 00 FB 80 00 FB 80 00 FB 13 07 FE 13 03 30", Printed())
        Assert.That(Printed(), Does.Not.Contain("FT01A write"))
    End Sub

    <Test>
    Public Sub ChangingAnSpiFieldInEitherViewSendsTheWord()
        StartConnected("FT01")
        form.cbVGA1Gain.SelectedIndex = 0
        ' Only the word's last byte changes, F0 to 30, for VGA1 gain set to its first entry.
        StringAssert.Contains("13 07 FE 13 03 30", Printed())
        ' The register views follow the main box: first entry, text 12.0dB, digital value 0.
        Assert.That(form.cbRegVal_VGA1Gain.Text, [Is].EqualTo("12.0dB"))
        Assert.That(form.cbRegDig_VGA1Gain.Text, [Is].EqualTo("0"))

        ' A change made in the register view sends the word too, FE becoming FF, and the main box
        ' follows.
        form.cbRegVal_VGA2Sw.SelectedIndex = 1
        StringAssert.Contains("13 07 FF 13 03 30", Printed())
        Assert.That(form.cbVGA2Sw.Text, [Is].EqualTo("VGA2 INB"))
    End Sub

    <Test>
    Public Sub ChangingEnableOrGainModeSendsThePortCByte()
        StartConnected("FT01")
        ' EndsWith ensures that the port C write is the last output, with no SPI word after it.
        form.cbEnable.SelectedIndex = 1
        ' The high byte goes from 02 to 03: bit 0 set.
        StringAssert.EndsWith("FT01A write: 82 03 FF" & Environment.NewLine, Printed())
        form.cbRegDig_GainMode.SelectedIndex = 1
        ' From 03 to 01: bit 1 cleared, while bit 0 is kept.
        StringAssert.EndsWith("FT01A write: 82 01 FF" & Environment.NewLine, Printed())
    End Sub

    <Test>
    Public Sub UpdateAllAndSetDefaultsSendEveryField()
        StartConnected("FT01")
        form.cbVGA1Gain.SelectedIndex = 0
        form.cbEnable.SelectedIndex = 1
        ClearPrinted()
        ' Update All resends the current non-default values: Enable in port C and VGA1 gain in the
        ' word.
        form.btnUpdateAll.PerformClick()
        StringAssert.Contains("82 03 FF", Printed())
        StringAssert.Contains("13 07 FE 13 03 30", Printed())

        ClearPrinted()
        ' Set Defaults puts both boxes back on their defaults and sends 82 02 FF and the default
        ' word.
        form.btnSetDefaults.PerformClick()
        Assert.That(form.cbVGA1Gain.Text, [Is].EqualTo("18.5dB"))
        Assert.That(form.cbEnable.Text, [Is].EqualTo("Standby"))
        StringAssert.Contains("82 02 FF", Printed())
        StringAssert.Contains("13 07 FE 13 03 F0", Printed())
    End Sub

    <Test>
    Public Sub WriteSpeedSendsTheClockDivisorBeforeTheNextWord()
        StartConnected("FT01")
        form.cbChipWriteMHz.SelectedIndex = 5
        form.cbVGA2Gain.SelectedIndex = 0
        ' Divisor 0x001D = 29; SCLK = 60 MHz / ((1 + 29) × 2) = 1 MHz, and it is written right
        ' before the word's first low-byte write.
        StringAssert.Contains("FT01A write: 86 1D 00" & Environment.NewLine & "FTD2XX FT01A write: 80 00 FB", Printed())
    End Sub

    <Test>
    Public Sub TheAdapterClosesASecondAfterTheLastAccessAndReopens()
        StartConnected("FT01")
        ' The adapter closes about a second after its last access; 3 seconds leaves some margin.
        WaitFor(Function() Printed().Contains("FT01A close"), 3)
        ClearPrinted()
        form.cbVGA1Gain.SelectedIndex = 0
        ' Reopening opens channel B first, then channel A, before the word is sent.
        StringAssert.StartsWith("FTD2XX FT01B open" & Environment.NewLine & "FTD2XX FT01A open", Printed())
        StringAssert.Contains("13 07 FE 13 03 30", Printed())
    End Sub

    <Test>
    Public Sub ABoardThatCannotBeOpenedIsReported()
        StartConnected("FT01")
        WaitFor(Function() Printed().Contains("FT01A close"), 3)
        ' Emptying the file while the adapter is closed means the reopen finds no device.
        File.WriteAllText(deviceFile, "")
        ClearPrinted()
        Dim box = AnswerNextBox()
        form.cbVGA1Gain.SelectedIndex = 0
        StringAssert.Contains("Unable to open the USB Interface board.", box.Text)
        Assert.That(Printed(), Does.Not.Contain("write"))
    End Sub

    <Test>
    Public Sub MessageBoxesOpenCentredOverTheMainWindow()
        StartConnected("FT01")
        ' At (0, 0) the form's centre is (Width \ 2, Height \ 2), and each box's centre must fall
        ' within 2 pixels of it.
        form.Location = New Point(0, 0)
        Dim about = AnswerNextBox()
        ' PerformClick returns only after the modal box is closed, so its bounds are already
        ' recorded.
        form.AboutToolStripMenuItem.PerformClick()
        Assert.That(about.Bounds.Left + about.Bounds.Width \ 2, [Is].EqualTo(form.Width \ 2).Within(2))
        Assert.That(about.Bounds.Top + about.Bounds.Height \ 2, [Is].EqualTo(form.Height \ 2).Within(2))

        ' Answering No to the exit question must leave the main window open.
        Dim leave = AnswerNextBox("No")
        form.ExitToolStripMenuItem.PerformClick()
        Assert.That(leave.Bounds.Left + leave.Bounds.Width \ 2, [Is].EqualTo(form.Width \ 2).Within(2))
        Assert.That(form.Visible)
    End Sub

    <Test>
    Public Sub TheHelpDialogsShowTheirTextAndClose()
        Dim drivers As New frmFtdiDriverHelp
        StringAssert.Contains("D2XX", drivers.txtHelp.Text)
        Dim connections As New f1280ConnectionHelp
        ' Two spaces between ADBUS3 and CS0, exactly as in the help text.
        StringAssert.Contains("ADBUS3  CS0", connections.txtHelp.Text)
        For Each dialog As Form In {drivers, connections}
            dialog.Show()
            ' Close on a form shown without ShowDialog disposes it, which the next assertion
            ' checks.
            CType(dialog.Controls("btnClose"), Button).PerformClick()
            Assert.That(dialog.IsDisposed)
        Next
    End Sub
End Class
