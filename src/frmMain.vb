Imports System.Data.Odbc

''' <summary>
''' The main window: lists the customers and opens the customer and batch build dialogs.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' One sorter is kept for the form's life so ColumnClick can compare the clicked column with
    ''' the one it last sorted and flip the direction.
    ''' </summary>
    Private Sorter As New ListViewColumnSorter

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Attached before LoadCustomers so the sorter is already in place when the first items are
        ' added.
        lvwCustomers.ListViewItemSorter = Sorter
        LoadCustomers()
    End Sub

    ''' <summary>
    ''' Each item's Tag holds CustomerID.
    ''' </summary>
    Public Sub LoadCustomers()
        ' Clearing first means a second call, made after a dialog returns OK, replaces the rows
        ' instead of appending duplicates.
        lvwCustomers.Items.Clear()
        ' There is no ORDER BY, so rows appear in the order the database returns them until a
        ' column is clicked.
        Using Con As New OdbcConnection(ConnectionString), Cmd As New OdbcCommand("SELECT CustomerID, CustomerName, CustomerKey, CustomerState FROM Customers", Con)
            Con.Open()
            Using Rd As OdbcDataReader = Cmd.ExecuteReader
                While Rd.Read
                    Dim Item As New ListViewItem
                    ' & "" turns a DBNull column into an empty string, so a missing key or state
                    ' shows as a blank cell.
                    Item.Text = Rd.Item("CustomerName") & ""
                    Item.SubItems.Add(Rd.Item("CustomerKey") & "")
                    Item.SubItems.Add(Rd.Item("CustomerState") & "")
                    ' The raw CustomerID value is kept in Tag, and btnEdit_Click hands it to
                    ' frmCustomer.LoadCustomer.
                    Item.Tag = Rd.Item("CustomerID")
                    lvwCustomers.Items.Add(Item)
                End While
            End Using
        End Using
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Using Customer As New frmCustomer
            ' The list is reloaded only on an OK result; Cancel or closing the dialog leaves it as
            ' it was.
            If Customer.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then LoadCustomers()
        End Using
    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click, lvwCustomers.DoubleClick
        ' Editing needs exactly one selected row; with none or several selected, the click and the
        ' double-click both do nothing.
        If lvwCustomers.SelectedItems.Count = 1 Then
            Using Customer As New frmCustomer
                Customer.LoadCustomer(lvwCustomers.SelectedItems(0).Tag)
                If Customer.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then LoadCustomers()
            End Using
        End If
    End Sub

    Private Sub btnBatchBuild_Click(sender As System.Object, e As System.EventArgs) Handles btnBatchBuild.Click
        Using BatchBuild As New frmBatchBuild
            ' The batch dialog is given the connection string and loads its own customer list; its
            ' result is ignored, and the main list is not reloaded afterwards.
            BatchBuild.LoadCustomers(ConnectionString)
            BatchBuild.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' A click on a new column sorts it ascending; a second click on the same column reverses it.
    ''' </summary>
    Private Sub lvwCustomers_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwCustomers.ColumnClick
        ' Example: the first click on column 1 sorts ascending, a second click on column 1 sorts
        ' descending, and a third falls to Else and sorts ascending again; a click on any other
        ' column starts it ascending.
        If e.Column = Sorter.SortColumn AndAlso Sorter.Order = SortOrder.Ascending Then
            Sorter.Order = SortOrder.Descending
        Else
            Sorter.SortColumn = e.Column
            Sorter.Order = SortOrder.Ascending
        End If
        ' Sort is needed because changing the sorter's properties does not reorder the items
        ' already in the list.
        lvwCustomers.Sort()
    End Sub
End Class
