Module DataModule
    Public Const EntityFrameworkConnectionString As String = "Data Source=sqlserver.example\SQL2008;Initial Catalog=PriteVik;Integrated Security=True"
    ''' <summary>
    ''' ODBC connection string, passed in by callers of LoadCustomers.
    ''' </summary>
    Public ReadOnly Property ConnectionString As String
        Get
            Return My.Settings.ConnectionString
        End Get
    End Property

End Module
