<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtCustomerName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCustomerKey = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lvwModules = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHardwareKey = New System.Windows.Forms.TextBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.RequiredErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmbState = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtInstallPath = New System.Windows.Forms.TextBox()
        Me.txtFTPFolder = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ModulesTabPage = New System.Windows.Forms.TabPage()
        Me.PlugInsTabPage = New System.Windows.Forms.TabPage()
        Me.PluginsDataGridView = New System.Windows.Forms.DataGridView()
        Me.ButtonShowServerAndWorkstationDetails = New System.Windows.Forms.Button()
        Me.CustomerTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ProductIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustomerPluginSelectedColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PluginTitleColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VersionComboBox = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ChangedDateTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.RequiredErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.ModulesTabPage.SuspendLayout()
        Me.PlugInsTabPage.SuspendLayout()
        CType(Me.PluginsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CustomerTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCustomerName
        '
        Me.txtCustomerName.CausesValidation = False
        Me.txtCustomerName.Location = New System.Drawing.Point(25, 25)
        Me.txtCustomerName.MaxLength = 50
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.Size = New System.Drawing.Size(225, 20)
        Me.txtCustomerName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Customer Name:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(325, 424)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Customer Key:"
        '
        'txtCustomerKey
        '
        Me.txtCustomerKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomerKey.CausesValidation = False
        Me.txtCustomerKey.Location = New System.Drawing.Point(25, 122)
        Me.txtCustomerKey.MaxLength = 10
        Me.txtCustomerKey.Name = "txtCustomerKey"
        Me.txtCustomerKey.Size = New System.Drawing.Size(152, 20)
        Me.txtCustomerKey.TabIndex = 5
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(406, 424)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lvwModules
        '
        Me.lvwModules.CausesValidation = False
        Me.lvwModules.CheckBoxes = True
        Me.lvwModules.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvwModules.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwModules.FullRowSelect = True
        Me.lvwModules.HideSelection = False
        Me.lvwModules.Location = New System.Drawing.Point(3, 3)
        Me.lvwModules.MultiSelect = False
        Me.lvwModules.Name = "lvwModules"
        Me.lvwModules.Size = New System.Drawing.Size(442, 237)
        Me.lvwModules.TabIndex = 8
        Me.lvwModules.UseCompatibleStateImageBehavior = False
        Me.lvwModules.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Module Name"
        Me.ColumnHeader1.Width = 226
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Expiration"
        Me.ColumnHeader2.Width = 81
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Users"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(194, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Hardware Key:"
        '
        'txtHardwareKey
        '
        Me.txtHardwareKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHardwareKey.CausesValidation = False
        Me.txtHardwareKey.Enabled = False
        Me.txtHardwareKey.Location = New System.Drawing.Point(197, 122)
        Me.txtHardwareKey.MaxLength = 8
        Me.txtHardwareKey.Name = "txtHardwareKey"
        Me.txtHardwareKey.Size = New System.Drawing.Size(225, 20)
        Me.txtHardwareKey.TabIndex = 6
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(425, 120)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(56, 23)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(336, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Customer Type:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(266, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "State:"
        '
        'cmbType
        '
        Me.cmbType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbType.CausesValidation = False
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(339, 25)
        Me.cmbType.MaxLength = 50
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(142, 21)
        Me.cmbType.TabIndex = 2
        '
        'RequiredErrorProvider
        '
        Me.RequiredErrorProvider.BlinkRate = 999
        Me.RequiredErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.RequiredErrorProvider.ContainerControl = Me
        '
        'cmbState
        '
        Me.cmbState.DropDownHeight = 200
        Me.cmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbState.FormattingEnabled = True
        Me.cmbState.IntegralHeight = False
        Me.cmbState.Items.AddRange(New Object() {"CO", "IL", "KS", "MI", "MN", "MO", "MT", "NA", "ND", "OK", "SD", "TX", "WA", "WY"})
        Me.cmbState.Location = New System.Drawing.Point(269, 25)
        Me.cmbState.MaxLength = 2
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Size = New System.Drawing.Size(50, 21)
        Me.cmbState.Sorted = True
        Me.cmbState.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Install Path:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(336, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "FTP Folder::"
        '
        'txtInstallPath
        '
        Me.txtInstallPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInstallPath.CausesValidation = False
        Me.txtInstallPath.Location = New System.Drawing.Point(25, 74)
        Me.txtInstallPath.MaxLength = 512
        Me.txtInstallPath.Name = "txtInstallPath"
        Me.txtInstallPath.Size = New System.Drawing.Size(294, 20)
        Me.txtInstallPath.TabIndex = 3
        '
        'txtFTPFolder
        '
        Me.txtFTPFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFTPFolder.CausesValidation = False
        Me.txtFTPFolder.Location = New System.Drawing.Point(339, 74)
        Me.txtFTPFolder.MaxLength = 50
        Me.txtFTPFolder.Name = "txtFTPFolder"
        Me.txtFTPFolder.Size = New System.Drawing.Size(142, 20)
        Me.txtFTPFolder.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ModulesTabPage)
        Me.TabControl1.Controls.Add(Me.PlugInsTabPage)
        Me.TabControl1.Location = New System.Drawing.Point(25, 149)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(456, 269)
        Me.TabControl1.TabIndex = 21
        '
        'ModulesTabPage
        '
        Me.ModulesTabPage.Controls.Add(Me.lvwModules)
        Me.ModulesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ModulesTabPage.Name = "ModulesTabPage"
        Me.ModulesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ModulesTabPage.Size = New System.Drawing.Size(448, 243)
        Me.ModulesTabPage.TabIndex = 0
        Me.ModulesTabPage.Text = "Modules"
        Me.ModulesTabPage.UseVisualStyleBackColor = True
        '
        'PlugInsTabPage
        '
        Me.PlugInsTabPage.Controls.Add(Me.PluginsDataGridView)
        Me.PlugInsTabPage.Location = New System.Drawing.Point(4, 22)
        Me.PlugInsTabPage.Name = "PlugInsTabPage"
        Me.PlugInsTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.PlugInsTabPage.Size = New System.Drawing.Size(448, 243)
        Me.PlugInsTabPage.TabIndex = 1
        Me.PlugInsTabPage.Text = "Plug-ins"
        Me.PlugInsTabPage.UseVisualStyleBackColor = True
        '
        'PluginsDataGridView
        '
        Me.PluginsDataGridView.AllowUserToAddRows = False
        Me.PluginsDataGridView.AllowUserToDeleteRows = False
        Me.PluginsDataGridView.AllowUserToResizeColumns = False
        Me.PluginsDataGridView.AllowUserToResizeRows = False
        Me.PluginsDataGridView.BackgroundColor = System.Drawing.Color.White
        Me.PluginsDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PluginsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PluginsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProductIdColumn, Me.CustomerPluginSelectedColumn, Me.PluginTitleColumn, Me.VersionComboBox, Me.ChangedDateTime})
        Me.PluginsDataGridView.Dock = System.Windows.Forms.DockStyle.Left
        Me.PluginsDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.PluginsDataGridView.Name = "PluginsDataGridView"
        Me.PluginsDataGridView.RowHeadersVisible = False
        Me.PluginsDataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PluginsDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.PluginsDataGridView.ShowEditingIcon = False
        Me.PluginsDataGridView.Size = New System.Drawing.Size(422, 237)
        Me.PluginsDataGridView.TabIndex = 0
        '
        'ButtonShowServerAndWorkstationDetails
        '
        Me.ButtonShowServerAndWorkstationDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonShowServerAndWorkstationDetails.Location = New System.Drawing.Point(25, 424)
        Me.ButtonShowServerAndWorkstationDetails.Name = "ButtonShowServerAndWorkstationDetails"
        Me.ButtonShowServerAndWorkstationDetails.Size = New System.Drawing.Size(167, 23)
        Me.ButtonShowServerAndWorkstationDetails.TabIndex = 22
        Me.ButtonShowServerAndWorkstationDetails.Text = "Server && Workstation Details"
        Me.ButtonShowServerAndWorkstationDetails.UseVisualStyleBackColor = True
        '
        'CustomerTypeBindingSource
        '
        Me.CustomerTypeBindingSource.DataSource = GetType(BelvaNex.TypeValidator)
        '
        'ProductIdColumn
        '
        Me.ProductIdColumn.DataPropertyName = "ProductID"
        Me.ProductIdColumn.HeaderText = ""
        Me.ProductIdColumn.Name = "ProductIdColumn"
        Me.ProductIdColumn.ReadOnly = True
        Me.ProductIdColumn.Visible = False
        '
        'CustomerPluginSelectedColumn
        '
        Me.CustomerPluginSelectedColumn.DataPropertyName = "CustomerHasProduct"
        Me.CustomerPluginSelectedColumn.FalseValue = False
        Me.CustomerPluginSelectedColumn.HeaderText = "CustomerPluginSelectedColumn"
        Me.CustomerPluginSelectedColumn.Name = "CustomerPluginSelectedColumn"
        Me.CustomerPluginSelectedColumn.TrueValue = True
        Me.CustomerPluginSelectedColumn.Width = 20
        '
        'PluginTitleColumn
        '
        Me.PluginTitleColumn.DataPropertyName = "Name"
        Me.PluginTitleColumn.HeaderText = "Plug-in Name"
        Me.PluginTitleColumn.Name = "PluginTitleColumn"
        Me.PluginTitleColumn.ReadOnly = True
        Me.PluginTitleColumn.Width = 180
        '
        'VersionComboBox
        '
        Me.VersionComboBox.DataPropertyName = "ProductVersionID"
        Me.VersionComboBox.HeaderText = "Version"
        Me.VersionComboBox.Name = "VersionComboBox"
        Me.VersionComboBox.Width = 80
        '
        'ChangedDateTime
        '
        Me.ChangedDateTime.DataPropertyName = "ChangeDateTime"
        DataGridViewCellStyle4.Format = "g"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.ChangedDateTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.ChangedDateTime.HeaderText = "Updated"
        Me.ChangedDateTime.Name = "ChangedDateTime"
        Me.ChangedDateTime.ReadOnly = True
        Me.ChangedDateTime.Width = 135
        '
        'frmCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(507, 459)
        Me.Controls.Add(Me.ButtonShowServerAndWorkstationDetails)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtFTPFolder)
        Me.Controls.Add(Me.txtInstallPath)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbState)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtHardwareKey)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCustomerKey)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCustomerName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customer Details"
        CType(Me.RequiredErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ModulesTabPage.ResumeLayout(False)
        Me.PlugInsTabPage.ResumeLayout(False)
        CType(Me.PluginsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CustomerTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCustomerName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerKey As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lvwModules As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtHardwareKey As System.Windows.Forms.TextBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents CustomerTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RequiredErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbState As System.Windows.Forms.ComboBox
    Friend WithEvents txtFTPFolder As System.Windows.Forms.TextBox
    Friend WithEvents txtInstallPath As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ModulesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PlugInsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PluginsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonShowServerAndWorkstationDetails As System.Windows.Forms.Button
    Friend WithEvents ProductIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustomerPluginSelectedColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PluginTitleColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VersionComboBox As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ChangedDateTime As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
