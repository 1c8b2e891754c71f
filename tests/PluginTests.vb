Imports BelvaNex

Public Class PluginTests
    Public Sub New()
        Db.Reset()
    End Sub

    Private Function Edit(customerId As Integer) As frmCustomer
        Dim form As New frmCustomer
        form.LoadCustomer(customerId)
        form.Show()
        ' The grid sits on this tab; selecting it shows the grid before the helpers read or edit
        ' its cells.
        form.TabControl1.SelectTab(form.PlugInsTabPage)
        Return form
    End Function

    ''' <summary>
    ''' Each row as its tick, plug-in name and version text.
    ''' </summary>
    Private Function Shown(form As frmCustomer) As String
        ' Cells 1 to 3 are the tick, the title and the version; column 0 is not compared.
        Return String.Join(",", form.PluginsDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).FormattedValue & "|" & r.Cells(2).FormattedValue & "|" & r.Cells(3).FormattedValue))
    End Function

    ''' <summary>
    ''' Clicks the Version cell of a row, picks the version by name and leaves the cell; returns the
    ''' names the cell listed.
    ''' </summary>
    Private Function Pick(form As frmCustomer, row As Integer, version As String) As String
        Dim grid = form.PluginsDataGridView
        ' Making the Version cell current and beginning the edit brings up its combo box as the
        ' editing control.
        grid.CurrentCell = grid.Rows(row).Cells("VersionComboBox")
        grid.BeginEdit(True)
        Dim combo = CType(grid.EditingControl, ComboBox)
        ' The combo's items are DataRowViews, so each name is read from their Version column.
        Dim listed = String.Join(",", combo.Items.Cast(Of DataRowView).Select(Function(v) v("Version")))
        combo.SelectedIndex = combo.FindStringExact(version)
        ' Moving to another cell ends the edit and commits the picked version to the row.
        grid.CurrentCell = grid.Rows(row).Cells("PluginTitleColumn")
        Return listed
    End Function

    Private Sub Tick(form As frmCustomer, row As Integer)
        Dim grid = form.PluginsDataGridView
        grid.CurrentCell = grid.Rows(row).Cells("CustomerPluginSelectedColumn")
        ' A content click on the checkbox cell toggles it, and EndEdit commits the new value.
        Raise(grid.CurrentCell, "OnContentClick", New DataGridViewCellEventArgs(1, row))
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub ShowsTheStoredTicksAndVersionsAndListsEachProductsVersions()
        Dim adding As New frmCustomer
        adding.Show()
        ' For a new customer every plug-in is unticked and shows the blank first entry, a single
        ' space.
        Assert.Equal("False|Scanner Plug-in| ,False|Export Plug-in| ,False|Audit Plug-in| ", Shown(adding))
        adding.Close()

        Dim form = Edit(2)
        ' Customer 2 has only Scanner stored, at version 1.0; the other plug-ins are unticked with
        ' no version.
        Assert.Equal("True|Scanner Plug-in|1.0,False|Export Plug-in|,False|Audit Plug-in|", Shown(form))
        ' ChangedDateTime is shown in the general short date and time format.
        Assert.Equal(#5/2/2026 2:30:00 PM#.ToString("g"), form.PluginsDataGridView.Rows(0).Cells("ChangedDateTime").FormattedValue)
        Dim grid = form.PluginsDataGridView
        grid.CurrentCell = grid.Rows(0).Cells("VersionComboBox")
        grid.BeginEdit(True)
        Assert.Equal("1.0", grid.EditingControl.Text)
        ' Scanner lists the blank entry and then its versions, newest first and including the test
        ' version; Export lists only the blank entry and 5.1.
        Assert.Equal(" ,3.0 beta,2.0,1.0", Pick(form, 0, "1.0"))
        Assert.Equal(" ,5.1", Pick(form, 1, "5.1"))
        ' Picking a version for Export also ticked it.
        Assert.Equal("True|Scanner Plug-in|1.0,True|Export Plug-in|5.1,False|Audit Plug-in|", Shown(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub OkInsertsPickedVersionsAndKeepsUnchangedRows()
        Dim form = Edit(1)
        ' Export gets a version, while Audit is ticked without one.
        Pick(form, 1, "5.1")
        Tick(form, 2)
        form.btnOK.PerformClick()

        ' Scanner keeps its old change time; Export is inserted with version 4, and Audit with no
        ' version.
        Assert.Equal({"1|2|1", "2|4|0", "3||0"}, Db.Rows("SELECT ProductID, CurrentVersionID, ChangeDateTime = '2026-03-14 09:05:00' FROM CustomerProducts WHERE CustomerID = 1 ORDER BY ProductID"))
        ' Exactly two rows have a fresh change time: the two that were inserted.
        Assert.Equal({"2"}, Db.Rows("SELECT COUNT(*) FROM CustomerProducts WHERE ChangeDateTime > NOW() - INTERVAL 1 MINUTE"))
    End Sub

    <Fact>
    Public Sub PickingATestVersionWarnsAndOkUpdatesIt()
        Dim form = Edit(2)
        Dim seen As New List(Of String)
        ' The answer is queued before the pick, because picking the test version raises the
        ' warning at once.
        AnswerMessage(DialogResult.OK, seen)
        Pick(form, 0, "3.0 beta")
        form.btnOK.PerformClick()

        Assert.Equal({"You have selected a test version."}, seen)
        ' The existing row is updated in place, to version 3 with a newer change time.
        Assert.Equal({"3|1"}, Db.Rows("SELECT CurrentVersionID, ChangeDateTime > '2026-05-02 14:30:00' FROM CustomerProducts WHERE CustomerID = 2"))
    End Sub

    <Fact>
    Public Sub UntickingDeletesTheRow()
        Dim form = Edit(1)
        ' Unticking keeps the version in the grid, but OK deletes the row.
        Tick(form, 0)
        Assert.Equal("False|Scanner Plug-in|2.0,False|Export Plug-in|,False|Audit Plug-in|", Shown(form))
        form.btnOK.PerformClick()

        Assert.Empty(Db.Rows("SELECT * FROM CustomerProducts WHERE CustomerID = 1"))
        ' The one remaining row belongs to another customer and is left alone.
        Assert.Equal(1, Db.Rows("SELECT * FROM CustomerProducts").Count)
    End Sub

    <Fact>
    Public Sub VersionChecksStopTheSave()
        Dim form = Edit(1)
        form.txtCustomerName.Text = "Renamed"
        ' Export is ticked but given no version.
        Tick(form, 1)
        Dim seen As New List(Of String)
        AnswerMessage(DialogResult.OK, seen)
        form.btnOK.PerformClick()
        ' The check runs before anything is written: the message names the plug-in, the form stays
        ' open and the new name is not saved.
        Assert.Equal({"You must select a version for Export Plug-in."}, seen)
        Assert.True(form.Visible)
        Assert.Equal({"Adams County"}, Db.Rows("SELECT CustomerName FROM Customers WHERE CustomerID = 1"))
        form.Close()

        form = Edit(2)
        form.txtCustomerName.Text = "Renamed"
        AnswerMessage(DialogResult.No, seen)
        form.btnOK.PerformClick()
        ' Customer 2's stored Scanner version is inactive, and answering No stops the save.
        Assert.Equal("You have selected an inactive version for Scanner Plug-in.  Would you like to continue with this version?", seen(1))
        Assert.Equal({"Baker City"}, Db.Rows("SELECT CustomerName FROM Customers WHERE CustomerID = 2"))
        AnswerMessage(DialogResult.Yes, seen)
        ' Answering Yes to the same question lets the save finish.
        form.btnOK.PerformClick()
        Assert.Equal({"Renamed"}, Db.Rows("SELECT CustomerName FROM Customers WHERE CustomerID = 2"))
    End Sub
End Class
