Imports System.Data.Odbc
Imports BrateNoCommon.Entities

Namespace Services

    ''' <summary>
    ''' Reads a county's servers and workstations from PriteVik. The caller passes the customer's id
    ''' as the county id.
    ''' </summary>
    Public Class ApexProductsService

        ''' <summary>
        ''' Runs one parameterised query and returns one entity per CountyServerInfo row for that
        ''' county, in Id order; a county with no rows gives an empty list, not Nothing.
        ''' </summary>
        Public Function GetServerInfo(ByVal countyId As Integer) As List(Of CountyServerInfoEntity)
            Dim list As New List(Of CountyServerInfoEntity)
            ' ODBC binds parameters by position on each ? marker, so the "@CountyId" name added
            ' below does not do the matching; a second ? would need a second parameter added in
            ' the same order.
            Using con As New OdbcConnection(ConnectionString), cmd As New OdbcCommand("SELECT Id, CountyId, ServerName, LastRunDateTime FROM CountyServerInfo WHERE CountyId = ? ORDER BY Id", con)
                cmd.Parameters.AddWithValue("@CountyId", countyId)
                con.Open()
                Using rs As OdbcDataReader = cmd.ExecuteReader
                    While rs.Read
                        ' Appending "" turns a DBNull ServerName into an empty string, while Id,
                        ' CountyId and LastRunDateTime are converted straight from the reader, so
                        ' those columns must hold values.
                        list.Add(New CountyServerInfoEntity With {.Id = rs("Id"), .CountyId = rs("CountyId"), .ServerName = rs("ServerName") & "", .LastRunDateTime = rs("LastRunDateTime")})
                    End While
                End Using
            End Using
            Return list
        End Function

        ''' <summary>
        ''' Same shape as GetServerInfo but over CountyWorkstationDetail, with FirstRunDateTime
        ''' added; both Using blocks end, closing the connection, before the list is returned.
        ''' </summary>
        Public Function GetWorkstationDetails(ByVal countyId As Integer) As List(Of CountyWorkstationDetailEntity)
            Dim list As New List(Of CountyWorkstationDetailEntity)
            Using con As New OdbcConnection(ConnectionString), cmd As New OdbcCommand("SELECT Id, CountyId, WorkstationName, FirstRunDateTime, LastRunDateTime FROM CountyWorkstationDetail WHERE CountyId = ? ORDER BY Id", con)
                cmd.Parameters.AddWithValue("@CountyId", countyId)
                con.Open()
                Using rs As OdbcDataReader = cmd.ExecuteReader
                    While rs.Read
                        list.Add(New CountyWorkstationDetailEntity With {.Id = rs("Id"), .CountyId = rs("CountyId"), .WorkstationName = rs("WorkstationName") & "", .FirstRunDateTime = rs("FirstRunDateTime"), .LastRunDateTime = rs("LastRunDateTime")})
                    End While
                End Using
            End Using
            Return list
        End Function

    End Class

End Namespace
