Imports BelvaNex

Public Class MainWindowTests
    Public Sub New()
        Db.Reset()
    End Sub

    Private Function Names(list As ListView, column As Integer) As String
        Return String.Join(",", list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text))
    End Function

    <Fact>
    Public Sub ListsTheCustomersAndSortsThemByTheClickedColumn()
        ' The extra row has a lowercase name and the key ZED, so a key sort puts it last and a
        ' name sort, which ignores case, puts it first.
        Db.Exec("INSERT INTO Customers (CustomerName, CustomerKey, CustomerState, CustomerTypeID) VALUES ('abbot', 'ZED', 'WY', 1)")
        Dim shown As String = Nothing
        OnNextWindow(Sub(f)
                         Dim main = CType(f, frmMain)
                         Dim first = main.lvwCustomers.Items(0)
                         ' Before any click the first row is still the first customer returned, so
                         ' loading applies no sort; the Tag holds CustomerID 1.
                         shown = String.Join("|", main.lvwCustomers.Items.Count, first.Text, first.SubItems(1).Text, first.SubItems(2).Text, first.Tag)
                         ' The first click on column 1 sorts keys ascending, the second reverses
                         ' them, and the click on column 0 starts an ascending sort by name.
                         Raise(main.lvwCustomers, "OnColumnClick", New ColumnClickEventArgs(1))
                         shown &= " " & Names(main.lvwCustomers, 1)
                         Raise(main.lvwCustomers, "OnColumnClick", New ColumnClickEventArgs(1))
                         shown &= " " & Names(main.lvwCustomers, 1)
                         Raise(main.lvwCustomers, "OnColumnClick", New ColumnClickEventArgs(0))
                         shown &= " " & Names(main.lvwCustomers, 0)
                         main.Close()
                     End Sub)
        ' Running the application opens frmMain first; the handler closes it so Run returns.
        Dim program As New BelvaNex.My.MyApplication
        program.Run({})
        ' Count 4, the first row's name, key, state and tag, then the three orders that the clicks
        ' produced.
        Assert.Equal("4|Adams County|ADAMS|CO|1 ADAMS,BAKER,COLE,ZED ZED,COLE,BAKER,ADAMS abbot,Adams County,Baker City,Cole Resale", shown)
    End Sub

    <Fact>
    Public Sub AddEditAndBatchBuildOpenTheirWindows()
        Dim main As New frmMain
        main.Show()
        Dim opened As New List(Of String)
        OnNextWindow(Sub(f)
                         ' Add opens a blank form with all four modules listed.
                         opened.Add(f.Name & ":" & CType(f, frmCustomer).txtCustomerName.Text & ":" & CType(f, frmCustomer).lvwModules.Items.Count)
                         f.Close()
                     End Sub)
        main.btnAdd.PerformClick()
        ' Item 1 is Baker City, second in query order, and the double-click opens the edit form
        ' for it.
        main.lvwCustomers.Items(1).Selected = True
        OnNextWindow(Sub(f)
                         opened.Add(f.Name & ":" & CType(f, frmCustomer).txtCustomerName.Text)
                         f.Close()
                     End Sub)
        Raise(main.lvwCustomers, "OnDoubleClick", EventArgs.Empty)
        OnNextWindow(Sub(f)
                         ' The batch window lists only the two customers that have both an FTP
                         ' folder and an update path.
                         opened.Add(f.Name & ":" & CType(f, frmBatchBuild).lvwCustomers.Items.Count)
                         f.Close()
                     End Sub)
        main.btnBatchBuild.PerformClick()
        Assert.Equal({"frmCustomer::4", "frmCustomer:Baker City", "frmBatchBuild:2"}, opened)
        main.Close()
    End Sub

    <Fact>
    Public Sub SortingRules()
        ' The rows cover mixed case in column 0, an empty number in column 1 and an unparsable
        ' date in column 2.
        Dim items = {New ListViewItem({"B", "10", "3/1/2026"}), New ListViewItem({"a", "9", "bad"}), New ListViewItem({"c", "", "12/31/2025"})}
        Dim sorted = Function(sorter As IComparer) As String
                         Dim copy = items.ToArray()
                         Array.Sort(copy, sorter)
                         Return String.Join(",", copy.Select(Function(i) i.Text))
                     End Function

        Dim text As New ListViewColumnSorter
        ' A new sorter returns 0 for these pairs, so it changes nothing until Order is set.
        Assert.Equal({0, 0}, {text.Compare(items(0), items(1)), text.Compare(items(1), items(2))})
        text.Order = SortOrder.Ascending
        Assert.Equal("a,B,c", sorted(text))
        ' Text comparison ignores case: B and b compare equal.
        Assert.Equal(0, text.Compare(items(0), New ListViewItem("b")))
        text.SortColumn = 1
        ' As text, column 1 sorts the empty string first, then 10 before 9, because the comparison
        ' goes character by character.
        Assert.Equal("c,B,a", sorted(text))
        text.Order = SortOrder.Descending
        Assert.Equal("a,B,c", sorted(text))

        ' As numbers, the empty value ranks lowest, then 9, then 10.
        Assert.Equal("c,a,B", sorted(New ListViewItemComparerInt(1)))
        ' Descending reverses it: 10, 9, then the empty value.
        Assert.Equal("B,a,c", sorted(New ListViewItemComparerIntDesc(1)))
        ' The date comparer ranks the unparsable text lowest, then the two valid dates earliest
        ' first.
        Assert.Equal("a,c,B", sorted(New ListViewItemComparerDate(2)))
        ' Descending puts the newer date first and the unparsable text last.
        Assert.Equal("B,c,a", sorted(New ListViewItemComparerDateDesc(2)))
    End Sub
End Class
