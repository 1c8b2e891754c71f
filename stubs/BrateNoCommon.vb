' Stand-in for the maker's common library (BrateNoCommon), which can't be had here: only the two
' entities that ApexProductsService returns, with the columns of their tables.
Namespace BrateNoCommon.Entities

    Public Class CountyServerInfoEntity
        Public Property Id As Integer
        Public Property CountyId As Integer
        Public Property ServerName As String
        Public Property LastRunDateTime As DateTime
    End Class

    Public Class CountyWorkstationDetailEntity
        Public Property Id As Integer
        Public Property CountyId As Integer
        Public Property WorkstationName As String
        Public Property FirstRunDateTime As DateTime
        Public Property LastRunDateTime As DateTime
    End Class

End Namespace
