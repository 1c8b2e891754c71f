Imports BelvaNex

Public Class DetailsTests
    Public Sub New()
        Db.Reset()
    End Sub

    ''' <summary>
    ''' The visible columns' names, then each row's visible cells as shown.
    ''' </summary>
    Private Function Cells(grid As DataGridView) As String()
        ' Hidden columns, such as Id and CountyId, are left out, so only what the user sees is
        ' compared.
        Dim columns = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
        ' FormattedValue is the text as displayed, so dates are checked in the grid's display
        ' format.
        Return {String.Join("|", columns.Select(Function(c) c.Name))}.Concat(
            grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", columns.Select(Function(c) r.Cells(c.Index).FormattedValue)))).ToArray()
    End Function

    <Fact>
    Public Sub TheCustomersButtonShowsItsServersAndWorkstations()
        Dim shown As New List(Of String())
        ' Customer 1 has servers and workstations; customer 3 has none, which shows that empty
        ' grids still get their column headers.
        For Each customerId In {1, 3}
            Dim form As New frmCustomer
            form.LoadCustomer(customerId)
            form.Show()
            OnNextWindow(Sub(f)
                             Dim details = CType(f, WorkstationAndServerDetailsForm)
                             shown.Add(Cells(details.GridControlServerDetails))
                             shown.Add(Cells(details.GridControlWorkstationDetails))
                             f.Close()
                         End Sub)
            ' The handler above reads both grids and closes the details window, letting this click
            ' return.
            form.ButtonShowServerAndWorkstationDetails.PerformClick()
            form.Close()
        Next

        ' Rows keep the service's Id order, and the display format pairs a 24-hour hour with an
        ' AM/PM marker.
        Assert.Equal({"ServerName|LastRunDateTime", "ADAMS-SQL|3/14/2026 09:05 AM", "ADAMS-APP|3/15/2026 17:40 PM"}, shown(0))
        Assert.Equal({"WorkstationName|FirstRunDateTime|LastRunDateTime", "CLERK-01|1/10/2025 08:00 AM|3/14/2026 09:05 AM", "CLERK-02|2/11/2025 08:30 AM|3/14/2026 10:15 AM", "RECORDER-01|3/12/2025 09:00 AM|3/13/2026 16:45 PM"}, shown(1))
        ' Customer 3's grids have headers but no rows.
        Assert.Equal({"ServerName|LastRunDateTime"}, shown(2))
        Assert.Equal({"WorkstationName|FirstRunDateTime|LastRunDateTime"}, shown(3))
    End Sub
End Class
