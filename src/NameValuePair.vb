''' <summary>
''' Read-only after construction; both strings are stored as given, Nothing included.
''' </summary>
Public Class NameValuePair
    Private _name As String
    Private _value As String
    Public Sub New(Name As String, Value As String)
        _name = Name
        _value = Value
    End Sub
    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property
    Public ReadOnly Property Value() As String
        Get
            Return _value
        End Get
    End Property
End Class
