''' <summary>
''' While it lives, the next message box shown on the owner's thread opens centred over the owner
''' instead of the screen. The centring is posted to the owner's message queue, so it runs once
''' the box's own message loop is up and the box is listed in Application.OpenForms.
''' </summary>
Public Class CenteredMessageBox
    Implements IDisposable

    Private ReadOnly owner As Form
    Private disposed As Boolean = False

    Public Sub New(owner As Form)
        Me.owner = owner
        owner.BeginInvoke(New MethodInvoker(AddressOf CenterBox))
    End Sub

    Private Sub CenterBox()
        If disposed Then
            Return
        End If
        Dim box As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If box IsNot owner Then
            box.Location = New Point(owner.Left + (owner.Width - box.Width) \ 2, owner.Top + (owner.Height - box.Height) \ 2)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        disposed = True
    End Sub
End Class
