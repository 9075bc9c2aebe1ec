''' <summary>
''' One register field: its values, each a digital value with its description, and its default.
''' Both views bind to its BindingSource.
''' </summary>
Public Class BitField
    Public ReadOnly DefaultValue As Byte
    Public ReadOnly DataSourceDictionary As New Dictionary(Of Byte, String)
    Private _bindingSource As BindingSource

    Public Sub New(fieldName As String, defaultValue As Byte)
        Me.DefaultValue = defaultValue
    End Sub

    Public Sub AddBitFieldValue(digitalValue As Byte, enumString As String)
        DataSourceDictionary.Add(digitalValue, enumString)
    End Sub

    ''' <summary>
    ''' Lists the KeyValuePair(Of Byte, String) entries in the order they were added. It is made on
    ''' first use, after every value has been added, and then kept: the boxes given this one object
    ''' share one position.
    ''' </summary>
    Public ReadOnly Property BindingSource As BindingSource
        Get
            If _bindingSource Is Nothing Then
                _bindingSource = New BindingSource(DataSourceDictionary, Nothing)
            End If
            Return _bindingSource
        End Get
    End Property
End Class
