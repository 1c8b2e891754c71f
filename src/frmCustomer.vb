Imports System.Data.Odbc
Imports DocuPro.Common

Public Class frmCustomer

    Private Class ProductVersionType
        Public ProductId As Integer
        Public ProductVersionId As Integer
        Public Version As String
        Public Active As Boolean
        Public Testing As Boolean
    End Class

#Region " Properties "

    Dim bEditMode As Boolean = False
    Dim iCustID As Integer
    Private _versionTable As DataTable
    Private _versions As List(Of ProductVersionType)
    Private _customerId As Integer
    Private _currentCombo As ComboBox = Nothing

#End Region

#Region " Form Load "

    ''' <summary>
    ''' Typed view of VersionTable, cached for the form's life. Val of the value joined with ""
    ''' turns DBNull into 0. Active and Testing are true only when the column equals 1.
    ''' </summary>
    Private ReadOnly Property Versions As List(Of ProductVersionType)
        Get
            If _versions Is Nothing Then
                _versions = New List(Of ProductVersionType)
                For Each row As DataRow In VersionTable.Rows
                    Dim pvt As New ProductVersionType
                    pvt.ProductId = Val(row("ProductID") & "")
                    pvt.Version = row("Version") & ""
                    pvt.ProductVersionId = Val(row("ID") & "")
                    pvt.Active = (Val(row("Active") & "") = 1)
                    pvt.Testing = (Val(row("Testing") & "") = 1)

                    _versions.Add(pvt)
                Next
            End If
            Return _versions
        End Get
    End Property

    ''' <summary>
    ''' Built once and cached for the life of the form. The query reads _customerId on first access,
    ''' so LoadCustomer must set it before anything touches this. In add mode it is 0, so only
    ''' active versions are returned. The UNION adds one row per product with ID 0 and a blank
    ''' Version. That row has VersionNumber 999, so it sorts first under DESC, and Active 1, so it
    ''' is always kept. It stands for "no version chosen".
    ''' </summary>
    Private ReadOnly Property VersionTable() As DataTable
        Get
            If _versionTable Is Nothing Then
                Dim myConn As New OdbcConnection
                Dim cmd As New OdbcCommand

                Dim da As OdbcDataAdapter

                Try
                    _versionTable = New DataTable
                    myConn.ConnectionString = ConnectionString
                    myConn.Open()
                    cmd.Connection = myConn

                    'This SQL is similar to 4.2, but shows any versions used by this customer even if no longer active.
                    cmd.CommandText = "SELECT ProductID, Version, ID, Active, Testing FROM " & _
                      "(SELECT ProductID, Version, ID, VersionNumber, Active, Testing FROM ProductVersions " & _
                      "UNION SELECT DISTINCT ProductID, ' ', 0, 999, 1, 0 FROM Products) MyTable " & _
                      "WHERE Active = 1 OR EXISTS (SELECT 1 FROM CustomerProducts " & _
                      "WHERE CustomerProducts.CustomerID = " & _customerId & " AND CustomerProducts.ProductID = MyTable.ProductID " & _
                      "AND CustomerProducts.CurrentVersionID = MyTable.ID) " & _
                      "ORDER BY ProductID, VersionNumber DESC"

                    da = New OdbcDataAdapter
                    da.SelectCommand = cmd

                    da.Fill(_versionTable)
                Finally
                    If cmd IsNot Nothing Then cmd.Dispose()
                    If myConn IsNot Nothing Then myConn.Dispose()
                End Try
            End If

            Return _versionTable
        End Get
    End Property

    ''' <summary>
    ''' Only the add path loads here. LoadCustomer fills everything itself and sets bEditMode, so a
    ''' form loaded for edit is not refilled.
    ''' </summary>
    Private Sub frmCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bEditMode = False Then   ' Adding a record
            LoadModules()
            LoadCustomerTypes()
            LoadPlugins()
        End If
    End Sub

#End Region

#Region " Load Modules "

    ''' <summary>
    ''' Each item's Tag holds ModuleID. Subitems 1 and 2 hold expiration and users, and
    ''' LoadCustomer, EditSelected and SaveCustomer all rely on these indexes.
    ''' </summary>
    Public Sub LoadModules()
        Dim myConn As New OdbcConnection
        Dim cmd As New OdbcCommand
        ' Clear all items in the ListView
        lvwModules.Items.Clear()

        ' Define a connection to the database
        myConn.ConnectionString = ConnectionString
        myConn.Open()
        Try
        cmd.Connection = myConn

        ' Get all of the modules (Sort by ModuleName)
        Dim sSQL As String = "SELECT * FROM Modules ORDER BY ModuleName"
        cmd.CommandText = sSQL
        Dim rs As OdbcDataReader = cmd.ExecuteReader

        Dim lvi As ListViewItem

        While rs.Read()
            lvi = New ListViewItem
            lvi.Text = rs.Item("ModuleName")
            ' leave room for the expiration date
            lvi.SubItems.Add("")
            ' leave room for the number of Users
            lvi.SubItems.Add("")
            lvi.Tag = rs.Item("ModuleID")
            ' At this point we have an item to add to the ListView, so this item will go as
            ' the prime key for each item in the list
            lvwModules.Items.Add(lvi)

        End While
        rs.Close()

        Finally
        cmd.Dispose()
        myConn.Close()
        myConn.Dispose()
        End Try
    End Sub

#End Region

#Region " Load PlugIns "

    ''' <summary>
    ''' Add mode: every product starts unchecked with version 0 (the blank row). iCustID is still 0
    ''' here.
    ''' </summary>
    Private Sub LoadPlugins()
        Dim myConn As New OdbcConnection
        Try
            Dim cmd As New OdbcCommand
            Try
                ' Bind the combo column before the grid so each ProductVersionID cell value can be
                ' found among the ID values. The 0 used below matches the blank row added by the
                ' UNION in VersionTable.
                VersionComboBox.DataSource = VersionTable
                VersionComboBox.DisplayMember = "Version"
                VersionComboBox.ValueMember = "ID"
                VersionComboBox.DataPropertyName = "ProductVersionID"

                ' Define a connection to the database
                myConn.ConnectionString = ConnectionString
                myConn.Open()
                cmd.Connection = myConn
                Dim dt As New DataTable
                dt.Columns.Add("CustomerHasProduct", GetType(Boolean))
                Dim dataAdapter As New OdbcDataAdapter

                'Get a table of all products for this customer.
                Dim sSQL As String

                sSQL = _
            "SELECT P.Name, P.ProductID, 0 AS ProductVersionID, ' ' AS Version, 0 AS CustomerHasProduct, CP.ChangeDateTime FROM Products P " & _
            "LEFT JOIN CustomerProducts CP ON CP.CustomerID = " & iCustID & " AND CP.ProductID = P.ProductId"
                cmd.CommandText = sSQL

                dataAdapter.SelectCommand = cmd
                dataAdapter.Fill(dt)
                PluginsDataGridView.AutoGenerateColumns = False
                PluginsDataGridView.DataSource = dt
            Finally
                If cmd IsNot Nothing Then cmd.Dispose()
            End Try
        Finally
            If myConn IsNot Nothing Then
                myConn.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region " Edit Existing Customer "

    Private Sub LoadCustomerTypes()
        loadComboBoxWithItems(Me.cmbType, CustomerTypeBindingSource)
    End Sub

    ''' <summary>
    ''' Fills every field from the Customers row and related tables and switches the form to edit
    ''' mode.
    ''' </summary>
    Public Sub LoadCustomer(ByVal CustomerID As Integer)
        Dim myConn As New OdbcConnection
        Dim cmd As New OdbcCommand
        Dim iType As Integer = 0
        Dim sState As String = String.Empty
        ' Must precede the first use of VersionTable, whose query filters on this value.
        _customerId = CustomerID

        ' Define a connection to the database
        myConn.ConnectionString = ConnectionString
        myConn.Open()
        Try
        cmd.Connection = myConn

        ' Get the details about this customer
        Dim sSQL As String = "SELECT * FROM Customers WHERE CustomerID = " & CustomerID
        cmd.CommandText = sSQL
        Dim rs As OdbcDataReader = cmd.ExecuteReader

        If rs.Read Then
            txtCustomerName.Text = rs.Item("CustomerName") & ""
            txtCustomerKey.Text = rs.Item("CustomerKey") & ""
            sState = rs.Item("CustomerState") & ""
            txtHardwareKey.Text = rs.Item("HardwareKey") & ""
            txtFTPFolder.Text = rs.Item("FTPInstallFolder") & ""
            txtInstallPath.Text = rs.Item("UpdatePath") & ""
            iType = rs.Item("CustomerTypeID") & ""
        End If
        rs.Close()

        Call LoadCustomerTypes()

        Dim oType As TypeValidator
        ' An unknown type leaves cmbType unselected, and Valid then demands a choice.
        For Each oType In CustomerTypeBindingSource.List
            If iType = oType.Value Then
                cmbType.Text = oType.Name
                Exit For
            End If
        Next

        Dim sStateItem As String
        ' A state missing from the fixed list leaves cmbState empty, and Valid flags it.
        For Each sStateItem In Me.cmbState.Items
            If sState = sStateItem Then
                Me.cmbState.Text = sStateItem
                Exit For
            End If
        Next

        ' Display the Modules
        Call LoadModules()

        sSQL = "SELECT * FROM CustomerModules WHERE CustomerID = " & CustomerID
        cmd.CommandText = sSQL
        rs = cmd.ExecuteReader

        Dim lvi As ListViewItem

        While rs.Read

            For Each lvi In lvwModules.Items
                If lvi.Tag = rs.Item("ModuleID") Then
                    ' Found the one we need to change
                    lvi.SubItems(1).Text = rs.Item("Expiration")
                    lvi.SubItems(2).Text = rs.Item("Users")
                    ' Set Checked only after the expiration text is filled in: checking fires
                    ' ItemChecked, which opens the module editor for any checked item whose
                    ' expiration is still blank.
                    lvi.Checked = True
                    Exit For
                End If
            Next
        End While
        rs.Close()


        'Below code is for loading Plug-in page.

        VersionComboBox.DataSource = VersionTable
        VersionComboBox.DisplayMember = "Version"
        VersionComboBox.ValueMember = "ID"
        VersionComboBox.DataPropertyName = "ProductVersionID"

        Dim dt As New DataTable
        dt.Columns.Add("CustomerHasProduct", GetType(Boolean))
        Dim dataAdapter As New OdbcDataAdapter


        'Get a table of all products for this customer.
        sSQL = _
        "SELECT P.Name, P.ProductID, PV.ID AS ProductVersionID, PV.Version, " & _
                "CASE WHEN CP.CustomerID IS NULL THEN 0 ELSE 1 END AS CustomerHasProduct, " & _
                "CP.ChangeDateTime " & _
        "FROM Products P " & _
        "LEFT OUTER JOIN CustomerProducts CP ON CP.ProductID = P.ProductID AND CP.CustomerID = " & CustomerID & _
                           " LEFT OUTER JOIN ProductVersions PV ON PV.ID = CP.CurrentVersionID"
        ' CustomerHasProduct is 0 or 1, stored in dt as a Boolean, which Mono's check box cell needs.
        ' ProductVersionID is NULL when the customer lacks the product or has no version recorded.
        cmd.CommandText = sSQL


        dataAdapter.SelectCommand = cmd
        dataAdapter.Fill(dt)

        PluginsDataGridView.AutoGenerateColumns = False
        PluginsDataGridView.DataSource = dt


        rs.Close()
        Finally
        cmd.Dispose()
        myConn.Close()
        myConn.Dispose()
        End Try

        ' Set last. SaveCustomer reads these to choose UPDATE over INSERT and to target the row.
        bEditMode = True
        iCustID = CustomerID
    End Sub

#End Region

#Region " Edit/Add a Module "

    ''' <summary>
    ''' Toggling Checked fires ItemChecked first; EditSelected then opens the editor regardless.
    ''' </summary>
    Private Sub lvwModules_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwModules.DoubleClick
        ' Toggle the checked flag if one and only one item is selected

        If lvwModules.SelectedItems.Count = 1 Then
            lvwModules.SelectedItems.Item(0).Checked = Not lvwModules.SelectedItems.Item(0).Checked
        End If
        EditSelected()
    End Sub

    ''' <summary>
    ''' An unparseable or blank expiration defaults to today, and blank users to 0. Values are
    ''' written back only on OK; on cancel the row keeps its old text, blank included.
    ''' </summary>
    Sub EditSelected()
        ' Open up a new InfoForm to edit the selected module
        If lvwModules.SelectedItems.Count = 1 Then
            ' Only one chosen
            Dim lvi As ListViewItem = lvwModules.SelectedItems.Item(0)
            Dim oModuleInfoForm As New frmModuleInfo

            If IsDate(lvi.SubItems(1).Text) Then
                oModuleInfoForm.Expiration = DateValue(lvi.SubItems(1).Text)
            Else
                oModuleInfoForm.Expiration = Today()
            End If
            oModuleInfoForm.Users = Val(lvi.SubItems(2).Text)
            ' If the user clicks OK, then set the values and mark the Customer has having
            ' to be saved later by the Customer Main Form
            If oModuleInfoForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' Set the values
                lvi.SubItems(1).Text = oModuleInfoForm.Expiration.ToShortDateString
                lvi.SubItems(2).Text = oModuleInfoForm.Users
            End If
        End If
    End Sub

#End Region

#Region " Save Customer - Modules "

    Public Sub SaveCustomer()
        Dim myConn As New OdbcConnection
        Dim cmd As New OdbcCommand
        ' Define a connection to the database
        myConn.ConnectionString = ConnectionString
        myConn.Open()
        Try
        cmd.Connection = myConn

        Dim iType As Integer = getSelectedType()
        Dim sState As String = getSelectedState()

        Dim sSQL As String

        If bEditMode Then
            sSQL = "UPDATE Customers SET " & _
                        "CustomerName = ?, " & _
                        "CustomerKey = ?, " & _
                        "HardwareKey = ?, " & _
                        "CustomerState = ?, " & _
                        "CustomerTypeID = ?, " & _
                        "FTPInstallFolder = ?, " & _
                        "UpdatePath = ? " & _
                        "WHERE CustomerID = " & iCustID
            ' Odbc binds "?" placeholders by position and ignores the parameter names, so these
            ' must be added in the same order as the SET list.
            cmd.Parameters.AddWithValue("@CustomerName", Me.txtCustomerName.Text)
            cmd.Parameters.AddWithValue("@CustomerKey", Me.txtCustomerKey.Text)
            cmd.Parameters.AddWithValue("@HardwareKey", Me.txtHardwareKey.Text)
            cmd.Parameters.AddWithValue("@CustomerState", sState)
            cmd.Parameters.AddWithValue("@CustomerTypeID", iType)
            cmd.Parameters.AddWithValue("@FTPInstallFolder", Me.txtFTPFolder.Text)
            cmd.Parameters.AddWithValue("@UpdatePath", Me.txtInstallPath.Text)
        Else
            ' HardwareKey is always written as an empty string on insert. The parameters below
            ' follow the column list order minus that last column.
            sSQL = "INSERT INTO Customers (CustomerName, CustomerKey, CustomerState, CustomerTypeID, FTPInstallFolder, UpdatePath, HardwareKey) VALUES (" & _
                        "?, ?, ?, ?, ?, ?, '')"
            cmd.Parameters.AddWithValue("@CustomerName", Me.txtCustomerName.Text)
            cmd.Parameters.AddWithValue("@CustomerKey", Me.txtCustomerKey.Text)
            cmd.Parameters.AddWithValue("@CustomerState", sState)
            cmd.Parameters.AddWithValue("@CustomerTypeID", iType)
            cmd.Parameters.AddWithValue("@FTPInstallFolder", Me.txtFTPFolder.Text)
            cmd.Parameters.AddWithValue("@UpdatePath", Me.txtInstallPath.Text)
        End If

        cmd.CommandText = sSQL
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        If bEditMode = False Then
            ' If this is an add, then we need the primary key
            sSQL = "SELECT CustomerID FROM Customers WHERE CustomerKey = ?"
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@CustomerKey", Me.txtCustomerKey.Text)
            iCustID = Val(cmd.ExecuteScalar & "")
            cmd.Parameters.Clear()
        End If

        ' Now, delete the current modules
        sSQL = "DELETE FROM CustomerModules WHERE CustomerID = " & iCustID
        ' Modules are replaced wholesale: every row is deleted, then only the checked items are
        ' inserted.
        cmd.CommandText = sSQL
        cmd.ExecuteNonQuery()

        ' Now for the modules
        Dim lvi As ListViewItem
        ' Expiration and Users are sent as the list item's text, which is blank if the editor was
        ' never confirmed.
        For Each lvi In lvwModules.CheckedItems
            sSQL = "INSERT INTO CustomerModules (CustomerID, ModuleID, Expiration, Users)" & _
                        " VALUES (" & iCustID & ", " & lvi.Tag & ", ?, ?)"
            cmd.CommandText = sSQL
            cmd.Parameters.AddWithValue("@Expiration", lvi.SubItems(1).Text)
            cmd.Parameters.AddWithValue("@Users", lvi.SubItems(2).Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        Next lvi


        'Save any PlugIns.

        Dim missingIds As String = String.Empty
        Dim separator As String = String.Empty
        Dim row As DataGridViewRow
        ' Checked rows are written only when their version differs from the stored one, so
        ' ChangeDateTime stays put for untouched plug-ins. Unchecked rows are gathered for one
        ' DELETE.
        For Each row In PluginsDataGridView.Rows
            Dim productId As Integer = CInt(row.Cells("ProductIdColumn").Value)

            ' The cell holds the bound Boolean, before and after a click.
            If (row.Cells("CustomerPluginSelectedColumn").Value = True) Then
                'If the customer has the product, then update or create the version.
                Dim version As String = row.Cells("VersionComboBox").FormattedValue

                ' The version is found by its display text, not its ID. Blank text means the 0-ID
                ' row and is stored as NULL.
                Dim productVersionId As Integer = 0

                If version.Trim <> "" Then
                    'Get version Id.
                    sSQL = _
                        "SELECT ID FROM ProductVersions " & _
                        "WHERE ProductID = " & productId & _
                        " AND Version = ?"
                    cmd.CommandText = sSQL
                    cmd.Parameters.AddWithValue("@Version", version)

                    ' No matching row returns Nothing, which becomes 0 and is then stored as NULL.
                    productVersionId = cmd.ExecuteScalar()
                    cmd.Parameters.Clear()
                End If

                'See if the version exists.
                sSQL = String.Format( _
                    "SELECT COUNT(1) " & _
                    "FROM CustomerProducts " & _
                    "WHERE CustomerID = {0} " & _
                        "AND ProductID = {1} " & _
                        "AND CurrentVersionID {2}", _
                    iCustID, _
                    productId, _
                    If(productVersionId = 0, "IS NULL", "= " & productVersionId))
                cmd.CommandText = sSQL


                ' IS NULL is used for a missing version because "= NULL" never matches in SQL. A
                ' count of 0 means the stored version differs or no row exists yet.
                If cmd.ExecuteScalar = 0 Then
                    'The version is different, so let's look up the customer product Id.
                    sSQL = String.Format( _
                        "SELECT ID FROM CustomerProducts " & _
                        "WHERE CustomerID = {0} AND ProductID = {1}", _
                        iCustID, productId)
                    cmd.CommandText = sSQL
                    ' Nothing here means the customer has no row for this product yet, so insert
                    ' rather than update.
                    Dim customerProductId As Integer? = cmd.ExecuteScalar()

                    If Not customerProductId.HasValue Then
                        'If ID doesn't exist, we need to insert.
                        sSQL = String.Format( _
                            "INSERT INTO CustomerProducts " & _
                            "(CustomerID, ProductID, CurrentVersionID, ChangeDateTime) " & _
                            "VALUES ({0}, {1}, {2}, GETDATE())", _
                            iCustID, _
                            productId, _
                            If(productVersionId = 0, "NULL", productVersionId))
                        cmd.CommandText = sSQL

                        cmd.ExecuteNonQuery()
                    Else
                        'If ID does exist, we need to update.
                        'We know that something changed b/c otherwise the version would match.
                        sSQL = String.Format( _
                            "UPDATE CustomerProducts " & _
                            "SET CurrentVersionID = {0}, ChangeDateTime = GETDATE() " & _
                            "WHERE ID = {1}", _
                            If(productVersionId = 0, "NULL", productVersionId), _
                            customerProductId)
                        cmd.CommandText = sSQL

                        cmd.ExecuteNonQuery()
                    End If
                End If

            Else
                'Add the missing Ids for deletion.
                missingIds &= separator & productId
                ' The separator is empty before the first ID, so the list reads "3, 7, 9" with no
                ' leading comma.
                separator = ", "
            End If
        Next

        'Delete the missing Ids.
        If missingIds <> String.Empty Then
            ' Deleting a product the customer never had affects no rows.
            sSQL = String.Format( _
                "DELETE FROM CustomerProducts " & _
                "WHERE CustomerID = {0} AND ProductID IN ({1})", _
                iCustID, missingIds)
            cmd.CommandText = sSQL

            cmd.ExecuteNonQuery()
        End If

        Finally
        cmd.Dispose()
        myConn.Close()
        myConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Requires a selection; index -1 would fail, and Valid rejects that case before saving.
    ''' </summary>
    Private Function getSelectedType() As Integer
        Dim oType As TypeValidator = cmbType.Items.Item(cmbType.SelectedIndex)
        Return oType.Value
    End Function

    ''' <summary>
    ''' Valid requires non-empty text. With DropDownList, that implies an item is selected.
    ''' </summary>
    Private Function getSelectedState() As String
        Return cmbState.Items.Item(Me.cmbState.SelectedIndex).ToString
    End Function

#End Region

#Region " Reset "

    ''' <summary>
    ''' Clears only the box; the database changes when an edit is saved, since UPDATE writes
    ''' HardwareKey. "No" is the default button.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Just clear out the Hardware Key
        If MessageBox.Show("Are you sure you want to reset the Hardware Key for this customer?", "Reset Hardware Key", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            txtHardwareKey.Text = ""
        End If
    End Sub

#End Region

#Region " SQLSafe "

    ''' <summary>
    ''' Doubles single quotes for use inside a T-SQL string literal, e.g. it's becomes it''s.
    ''' </summary>
    Function SQLSafe(ByVal Input As String) As String
        Return Input.Replace("'", "''")
    End Function

#End Region

#Region " ListView Stuff "

    ''' <summary>
    ''' This also fires when Checked is set from code and when unchecking. The editor opens only for
    ''' a checked item with no expiration yet.
    ''' </summary>
    Private Sub lvwModules_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvwModules.ItemChecked

        ' First, set the selected item to this one (visual cue)
        lvwModules.SelectedItems.Clear()
        e.Item.Selected = True

        ' If the users wants to edit this, then use the dialog to enter the information such as 
        ' the expiration date and the number of users
        If e.Item.SubItems(1).Text = "" And e.Item.Checked = True Then
            EditSelected()
        End If

    End Sub

#End Region

#Region " Form Bottom Buttons "

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Save runs before DialogResult is set, so a failing save leaves the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Valid() Then
            Me.SaveCustomer()
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

#End Region


#Region " Error Checking "

    ''' <summary>
    ''' All checks run so that every missing field is marked at once. Each failing plug-in row shows
    ''' its own message.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim isValid = True

        RequiredErrorProvider.Clear()

        If String.IsNullOrEmpty(txtCustomerName.Text) Then
            RequiredErrorProvider.SetError(txtCustomerName, "Customer name is required.")
            isValid = False
        End If

        If String.IsNullOrEmpty(txtCustomerKey.Text) Then
            RequiredErrorProvider.SetError(txtCustomerKey, "Customer key is required.")
            isValid = False
        End If

        If String.IsNullOrEmpty(cmbState.Text) Then
            RequiredErrorProvider.SetError(cmbState, "Customer state is required.")
            isValid = False
        End If

        If cmbType.SelectedIndex = -1 Then
            RequiredErrorProvider.SetError(cmbType, "Customer type is required.")
            isValid = False
        End If

        Dim row As DataGridViewRow
        ' By index: Mono builds the rows anew when SelectTab first shows the grid.
        For i = 0 To PluginsDataGridView.Rows.Count - 1
            row = PluginsDataGridView.Rows(i)
            If (row.Cells("CustomerPluginSelectedColumn").Value = True) Then
                'If the customer has the product, then a version must be chosen.
                Dim productVersionId As String = If(IsDBNull(row.Cells("VersionComboBox").Value), "NULL", row.Cells("VersionComboBox").Value)
                Dim productId As Integer = row.Cells("ProductIdColumn").Value

                ' A version is required only when the product has real versions besides the blank
                ' row. For example, the blank row plus two versions gives Length 3, so a choice is
                ' needed. The blank row alone gives 1, so no choice is needed.
                If VersionTable.Select("ProductID = " & productId).Length > 1 And (productVersionId = "NULL" Or productVersionId = "0") Then
                    MessageBox.Show("You must select a version for " & row.Cells("PluginTitleColumn").Value & ".", "Version Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    isValid = False
                Else
                    Dim pvt As ProductVersionType = Nothing
                    If productVersionId <> "NULL" Then
                        ' Looked up by version ID only. The blank rows (ID 0) all carry Active 1,
                        ' so choosing no version never triggers the inactive prompt.
                        pvt = Versions.Find(Function(x) x.ProductVersionId = productVersionId)
                    End If

                    If pvt IsNot Nothing Then
                        If Not pvt.Active Then
                            Dim result = MessageBox.Show("You have selected an inactive version for " & row.Cells("PluginTitleColumn").Value & ".  Would you like to continue with this version?", "Inactive", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                            If result = Windows.Forms.DialogResult.No Then
                                isValid = False
                            End If
                        End If
                    End If
                End If


                TabControl1.SelectTab(PlugInsTabPage)
            End If
        Next

        Return isValid
    End Function

#End Region

#Region "General"

    ''' <summary>
    ''' Reloads the customer types from the database on every call and refills the combo with
    ''' TypeValidator objects shown by Name.
    ''' </summary>
    Protected Sub loadComboBoxWithItems(ByVal comboBox As ComboBox, ByVal storage As BindingSource)
        comboBox.DisplayMember = "Name"
        comboBox.ValueMember = "Value"

        storage.List.Clear()
        comboBox.Items.Clear()

        If storage.List.Count <= 0 Then
            Dim Conn As New OdbcConnection
            Dim oOdbcCommand As New OdbcCommand

            Conn.ConnectionString = ConnectionString
            Conn.Open()
            Try
            oOdbcCommand.Connection = Conn
            Dim sSQL As String = "SELECT * FROM CustomerTypes"
            oOdbcCommand.CommandText = sSQL
            Dim rs As OdbcDataReader = oOdbcCommand.ExecuteReader

            Dim typeList As New List(Of TypeValidator)

            While rs.Read
                typeList.Add(New TypeValidator With { _
                    .Value = rs.Item("CustomerTypeID"), _
                    .Name = rs.Item("Description") _
                })
            End While
            rs.Close()

            storage.DataSource = typeList
            Finally
            oOdbcCommand.Dispose()
            Conn.Close()
            Conn.Dispose()
            End Try
        End If
        For Each o As TypeValidator In storage.List
            comboBox.Items.Add(o)
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Picking a non-zero version ticks the row automatically.
    ''' </summary>
    Private Sub PluginsDataGridView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PluginsDataGridView.CellValueChanged
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = VersionComboBox.Index AndAlso
            PluginsDataGridView.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value > 0 Then

            'Set check box to true because a version was selected.
            PluginsDataGridView.Rows.Item(e.RowIndex).Cells("CustomerPluginSelectedColumn").Value = 1

            Dim versionId As Integer = CInt(PluginsDataGridView.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value)

            'Get version.
            Dim pvt = Versions.Find(Function(x) x.ProductVersionId = versionId And x.ProductId = PluginsDataGridView.Rows.Item(e.RowIndex).Cells("ProductIdColumn").Value)

            If pvt IsNot Nothing Then
                If pvt.Testing Then
                    MessageBox.Show("You have selected a test version.", "Test Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Version cell shows the name of the version whose ID it holds, which Mono's combo box cell
    ''' does not look up itself.
    ''' </summary>
    Private Sub PluginsDataGridView_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles PluginsDataGridView.CellFormatting
        If e.ColumnIndex = VersionComboBox.Index AndAlso Not IsDBNull(e.Value) Then
            e.Value = Versions.Find(Function(x) x.ProductVersionId = e.Value).Version
            e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>
    ''' Mono's combo box cell commits the picked version's name, which is no ID: store the picked
    ''' version's ID instead and close the editor.
    ''' </summary>
    Private Sub PluginsDataGridView_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles PluginsDataGridView.DataError
        If e.ColumnIndex = VersionComboBox.Index AndAlso _currentCombo IsNot Nothing Then
            Dim versionId = _currentCombo.SelectedValue
            PluginsDataGridView.CancelEdit()
            PluginsDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = versionId
        End If
    End Sub

    ''' <summary>
    ''' The editing combo is shared between cells, so on every show its
    ''' list is cut down to the current product's versions. This prevents picking another product's
    ''' version.
    ''' </summary>
    Private Sub PluginsDataGridView_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles PluginsDataGridView.EditingControlShowing
        If PluginsDataGridView.CurrentCell.ColumnIndex = VersionComboBox.Index Then

            Dim combo = TryCast(e.Control, ComboBox)

            If combo Is Nothing Then
                Return
            Else
                _currentCombo = combo
            End If

            Dim rowIndex As Integer = Me.PluginsDataGridView.CurrentCell.RowIndex

            Dim productId As Integer = PluginsDataGridView.Rows.Item(rowIndex).Cells("ProductIdColumn").Value
            ' Read the current version's name from the cell, then restore it through Text below once
            ' DataSource is replaced.
            Dim version As String = PluginsDataGridView.CurrentCell.FormattedValue

            Dim rows = VersionTable.Select("ProductID = " & productId)
            ' Copy keeps the schema; Clear empties it so only this product's rows are imported.
            Dim tableCopy As DataTable = VersionTable.Copy
            tableCopy.Clear()

            For Each row In rows
                tableCopy.ImportRow(row)
            Next

            combo.DataSource = tableCopy
            combo.DisplayMember = "Version"
            combo.ValueMember = "ID"
            combo.Text = version
            combo.Name = productId & "ComboBox"

        End If
    End Sub

    ''' <summary>
    ''' SelectedValue can be a DataRowView while the data source is being swapped, so both shapes
    ''' are handled.
    ''' </summary>
    Private Sub VersionCombo_SelectedValueChanged(sender As Object, e As System.EventArgs)
        If _currentCombo Is Nothing Then
            Return
        End If

        'Gets ProductVersionId.
        Dim combo As ComboBox = _currentCombo
        Dim id As Integer

        If TypeOf combo.SelectedValue Is DataRowView Then
            id = CType(combo.SelectedValue, DataRowView)("ID")
        Else
            id = combo.SelectedValue
        End If


        'Show message if version is testing.
        Dim pvt = Versions.Find(Function(x) x.ProductVersionId = id)

        If pvt IsNot Nothing Then
            If pvt.Testing Then
                MessageBox.Show("You have selected a test version.", "Test Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' _customerId is set only by LoadCustomer, so a new unsaved customer passes 0.
    ''' </summary>
    Private Sub ButtonShowServerAndWorkstationDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowServerAndWorkstationDetails.Click
        Dim detailsForm = New WorkstationAndServerDetailsForm(_customerId)

        detailsForm.ShowDialog()
    End Sub
End Class
