''' <summary>
''' A customer type as listed in cmbType: Name is CustomerTypes.Description, Value its CustomerTypeID.
''' </summary>
Public Class TypeValidator
    Public Property Name As String
    Public Property Value As Integer
End Class
