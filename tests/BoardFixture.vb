Imports System.IO
Imports System.Reflection

''' <summary>
''' Starts Form1 as the program does, against a device file of the test's own, and reads what the
''' FTDI stand-in prints of each open, close and write.
''' </summary>
Public MustInherit Class BoardFixture
    Protected form As Form1
    Protected deviceFile As String
    Private output As StringWriter
    Private savedOut As TextWriter

    ''' <summary>
    ''' What a test saw of a modal box: where it stood and its strings.
    ''' </summary>
    Protected Class SeenBox
        Public Bounds As Rectangle
        Public Text As String = Nothing
    End Class

    <SetUp>
    Public Sub CaptureOutput()
        deviceFile = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("FTD2XX_DEVICES", deviceFile)
        savedOut = Console.Out
        output = New StringWriter()
        Console.SetOut(output)
    End Sub

    <TearDown>
    Public Sub StopForm()
        ' Dispose raises no FormClosing, so no exit question is asked.
        If form IsNot Nothing Then form.Dispose()
        Console.SetOut(savedOut)
        File.Delete(deviceFile)
    End Sub

    Protected Sub StartForm(ParamArray adapters As String())
        File.WriteAllLines(deviceFile, adapters)
        form = New Form1()
        form.Show()
    End Sub

    ''' <summary>
    ''' Starts the form and waits until the first poll has found the adapters and sent the defaults.
    ''' </summary>
    Protected Sub StartConnected(ParamArray adapters As String())
        StartForm(adapters)
        WaitFor(Function() Printed().Contains("13 07 FE 13 03 F0"))
        ClearPrinted()
    End Sub

    ''' <summary>
    ''' Pumps the messages, so that the form's timers run, until the condition holds.
    ''' </summary>
    Protected Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 6)
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.That(condition(), "timed out")
    End Sub

    Protected Function Printed() As String
        Return output.ToString()
    End Function

    Protected Sub ClearPrinted()
        output.GetStringBuilder().Clear()
    End Sub

    ''' <summary>
    ''' Answers the next modal box: clicks the button with this text, or closes the box.
    ''' </summary>
    Protected Function AnswerNextBox(Optional button As String = Nothing) As SeenBox
        Dim seen As New SeenBox
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                Dim box = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot form)
                If box Is Nothing Then Return
                timer.Dispose()
                seen.Bounds = box.Bounds
                seen.Text = String.Join("|", From field In box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                                             Where field.FieldType Is GetType(String) Select CStr(field.GetValue(box)))
                Dim answer = box.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = button)
                If answer IsNot Nothing Then answer.PerformClick() Else box.Close()
            End Sub
        timer.Start()
        Return seen
    End Function
End Class
