Module DataModule
    Public Const EntityFrameworkConnectionString As String = "Data Source=sqlserver.example\SQL2008;Initial Catalog=PriteVik;Integrated Security=True"
    ''' <summary>
    ''' OLE DB connection string, passed in by callers of LoadCustomers.
    ''' </summary>
    Public Const ConnectionString As String = "Provider=SQLOLEDB.1;Integrated Security=SSPI;Initial Catalog=PriteVik;Data Source=sqlserver.example\SQL2008;"

End Module
