Imports BelvaNex

''' <summary>
''' Drives frmCustomer through adding, editing, the module editor, required-field checks and the
''' hardware key reset.
''' </summary>
Public Class CustomerTests
    Public Sub New()
        Db.Reset()
    End Sub

    Private Function Item(form As frmCustomer, moduleName As String) As ListViewItem
        ' Single fails the test unless exactly one module row has that text.
        Return form.lvwModules.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = moduleName)
    End Function

    Private Function Modules(form As frmCustomer) As String
        ' Each module as name|ticked|expiration|users; an unticked module shows blank expiration
        ' and users.
        Return String.Join(",", form.lvwModules.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.Checked & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text))
    End Function

    ''' <summary>
    ''' Answers the next module editor: the date and users it showed go to shown, then it is given
    ''' expiration and users and closed with OK, or with Cancel when expiration is Nothing.
    ''' </summary>
    Private Sub AnswerModuleInfo(shown As List(Of String), expiration As Date?, users As String)
        ' Each test calls this just before the step that opens the module editor, so the answer is
        ' registered before the editor appears.
        OnNextWindow(Sub(f)
                         Dim info = CType(f, frmModuleInfo)
                         ' The values are recorded before they are overwritten, so tests can check
                         ' the defaults of a new module or the stored values of an existing one.
                         shown.Add(info.dtExpiration.Value.ToShortDateString() & "|" & info.txtUsers.Text)
                         If expiration.HasValue Then
                             info.dtExpiration.Value = expiration.Value
                             info.txtUsers.Text = users
                             info.btnOK.PerformClick()
                         Else
                             info.btnCancel.PerformClick()
                         End If
                     End Sub)
    End Sub

    <Fact>
    Public Sub AddWritesTheCustomerAndItsTickedModules()
        Dim main As New frmMain
        main.Show()
        Dim shown As New List(Of String)
        ' This handler drives the whole Add dialog, and the click on btnAdd below returns only
        ' after the dialog closes.
        OnNextWindow(Sub(f)
                         Dim form = CType(f, frmCustomer)
                         ' The type names and the module list are captured before any input, so
                         ' the first assertions check the form's starting state.
                         shown.Add(String.Join(",", form.cmbType.Items.Cast(Of TypeValidator).Select(Function(t) t.Name)))
                         shown.Add(Modules(form))
                         form.txtCustomerName.Text = "Dale County"
                         form.txtCustomerKey.Text = "DALE"
                         form.cmbState.Text = "KS"
                         ' Index 1 is City, the second of County, City, Reseller, and the saved
                         ' row stores CustomerTypeID 2.
                         form.cmbType.SelectedIndex = 1
                         form.txtInstallPath.Text = "/srv/dale"
                         form.txtFTPFolder.Text = "dale"
                         ' The answer is queued before Recording is ticked, because that tick
                         ' opens the editor, which is given an expiration and 7 users.
                         AnswerModuleInfo(shown, #12/31/2027#, "7")
                         Item(form, "Recording").Checked = True
                         AnswerModuleInfo(shown, #6/30/2028#, "3")
                         Item(form, "Imaging").Checked = True
                         form.btnOK.PerformClick()
                     End Sub)
        ' Collecting and finalizing first clears connections that only the garbage collector would
        ' release, so the count taken next is a fair baseline.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim connections = Db.Rows("SHOW STATUS LIKE 'Threads_connected'")
        main.btnAdd.PerformClick()

        ' An unchanged Threads_connected count means the add left no extra connection open.
        Assert.Equal(connections, Db.Rows("SHOW STATUS LIKE 'Threads_connected'"))
        Dim today = Date.Today.ToShortDateString()
        ' Three type names, all four modules unticked and blank, and both editors opened with
        ' today's date and 0 users.
        Assert.Equal({"County,City,Reseller", "Cashiering|False||,Imaging|False||,Indexing|False||,Recording|False||", today & "|0", today & "|0"}, shown)
        ' HardwareKey, the fourth field, is empty because the add never sets one, and ID 4 follows
        ' the three existing customers.
        Assert.Equal({"4|Dale County|DALE||KS|2|dale|/srv/dale"}, Db.Rows("SELECT * FROM Customers WHERE CustomerID = 4"))
        ' Ordered by ModuleID descending: Imaging is stored as module 3 and Recording as module 1,
        ' each with the expiration and users its editor was given.
        Assert.Equal({"3|" & #6/30/2028#.ToShortDateString() & "|3", "1|" & #12/31/2027#.ToShortDateString() & "|7"}, Db.Rows("SELECT ModuleID, Expiration, Users FROM CustomerModules WHERE CustomerID = 4 ORDER BY ModuleID DESC"))
        ' The new name appears because the dialog closed with OK, which made frmMain reload its
        ' list.
        Assert.Contains("Dale County", main.lvwCustomers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        main.Close()
    End Sub

    <Fact>
    Public Sub EditShowsTheCustomerAndSavesItsChanges()
        Dim form As New frmCustomer
        form.LoadCustomer(1)
        form.Show()
        Assert.Equal("Adams County|ADAMS|A1B2C3D4|CO|County|adams|/tmp", String.Join("|", form.txtCustomerName.Text, form.txtCustomerKey.Text, form.txtHardwareKey.Text, form.cmbState.Text, form.cmbType.Text, form.txtFTPFolder.Text, form.txtInstallPath.Text))
        ' Stored modules come back ticked with their expiration and users; modules not stored stay
        ' unticked and blank.
        Assert.Equal("Cashiering|False||,Imaging|True|6/30/2027|2,Indexing|False||,Recording|True|12/31/2027|5", Modules(form))

        form.txtCustomerName.Text = "Adams Co."
        ' Index 2 is Reseller, which saves as CustomerTypeID 3.
        form.cmbType.SelectedIndex = 2
        ' Unticking opens no editor: the single answer queued next is used by the Recording edit,
        ' as the shown values prove.
        Item(form, "Imaging").Checked = False
        Dim shown As New List(Of String)
        AnswerModuleInfo(shown, #1/31/2029#, "9")
        Item(form, "Recording").Selected = True
        ' EditSelected opens the editor on the selected row, filled with that row's stored values.
        form.EditSelected()
        form.btnOK.PerformClick()

        Assert.Equal({#12/31/2027#.ToShortDateString() & "|5"}, shown)
        Assert.Equal(DialogResult.OK, form.DialogResult)
        ' Only the name and type change; the hardware key and the other fields are written back as
        ' they were loaded.
        Assert.Equal({"1|Adams Co.|ADAMS|A1B2C3D4|CO|3|adams|/tmp"}, Db.Rows("SELECT * FROM Customers WHERE CustomerID = 1"))
        ' Recording is the only module left for customer 1, with its edited values; the unticked
        ' Imaging row is gone.
        Assert.Equal({"1|" & #1/31/2029#.ToShortDateString() & "|9"}, Db.Rows("SELECT ModuleID, Expiration, Users FROM CustomerModules WHERE CustomerID = 1"))
    End Sub

    <Fact>
    Public Sub ModuleEditorCancelLeavesTheRowAndDoubleClickTogglesAndEdits()
        Dim form As New frmCustomer
        form.LoadCustomer(1)
        form.Show()
        Dim shown As New List(Of String)
        ' Cancelling the editor opened by ticking Indexing still leaves it ticked, with blank
        ' expiration and users, as the final module list shows.
        AnswerModuleInfo(shown, Nothing, Nothing)
        Item(form, "Indexing").Checked = True
        AnswerModuleInfo(shown, Nothing, Nothing)
        Item(form, "Recording").Selected = True
        ' Each double-click toggles the tick and opens the editor; the two toggles leave Recording
        ' ticked, and both editors showed its stored values.
        Raise(form.lvwModules, "OnDoubleClick", EventArgs.Empty)
        AnswerModuleInfo(shown, #2/1/2030#, "12a")
        Raise(form.lvwModules, "OnDoubleClick", EventArgs.Empty)

        Dim today = Date.Today.ToShortDateString()
        Assert.Equal({today & "|0", #12/31/2027#.ToShortDateString() & "|5", #12/31/2027#.ToShortDateString() & "|5"}, shown)
        ' The users text 12a comes back as 12, and Recording takes the new expiration from the
        ' second double-click.
        Assert.Equal("Cashiering|False||,Imaging|True|6/30/2027|2,Indexing|True||,Recording|True|" & #2/1/2030#.ToShortDateString() & "|12", Modules(form))
        form.Close()
    End Sub

    <Fact>
    Public Sub RequiredFieldsAreMarkedAndNothingIsWritten()
        Dim form As New frmCustomer
        form.Show()
        form.txtCustomerName.Text = "Nameless"
        ' Only the name is filled in, so OK must refuse to save.
        form.btnOK.PerformClick()

        ' Each empty required control gets its own message, and the filled name gets none.
        Assert.Equal({"", "Customer key is required.", "Customer state is required.", "Customer type is required."}, {form.txtCustomerName, form.txtCustomerKey, form.cmbState, form.cmbType}.Select(Function(c) form.RequiredErrorProvider.GetError(c)))
        Assert.True(form.Visible)
        ' The count is still the three existing customers, so nothing was inserted.
        Assert.Equal({"3"}, Db.Rows("SELECT COUNT(*) FROM Customers"))
        form.Close()
    End Sub

    <Fact>
    Public Sub ResetAsksFirstAndTheNextOkSavesAnEmptyHardwareKey()
        Dim form As New frmCustomer
        form.LoadCustomer(1)
        form.Show()
        Dim seen As New List(Of String)
        OnNextWindow(Sub(box)
                         ' Records the box's title and its default button; Button2 means the
                         ' second button is the default.
                         seen.Add(box.Text & "|" & box.GetType().GetField("msgbox_default", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box).ToString())
                         box.DialogResult = DialogResult.No
                     End Sub)
        form.btnReset.PerformClick()
        ' Answering No leaves the key untouched.
        Assert.Equal("A1B2C3D4", form.txtHardwareKey.Text)
        AnswerMessage(DialogResult.Yes, seen)
        form.btnReset.PerformClick()
        ' Yes clears only the text box; the database keeps the key until OK is clicked.
        Assert.Equal("", form.txtHardwareKey.Text)
        ' The second entry is the prompt's text, recorded by the Yes answer.
        Assert.Equal({"Reset Hardware Key|Button2", "Are you sure you want to reset the Hardware Key for this customer?"}, seen)
        Assert.Equal({"A1B2C3D4"}, Db.Rows("SELECT HardwareKey FROM Customers WHERE CustomerID = 1"))

        form.btnOK.PerformClick()
        ' OK writes the cleared key, stored as an empty string.
        Assert.Equal({""}, Db.Rows("SELECT HardwareKey FROM Customers WHERE CustomerID = 1"))
    End Sub
End Class
