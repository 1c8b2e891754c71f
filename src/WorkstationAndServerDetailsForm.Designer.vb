<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkstationAndServerDetailsForm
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
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GridControlServerDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridViewServerDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GridControlWorkstationDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridViewWorkstationDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GridControlServerDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewServerDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlWorkstationDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewWorkstationDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.SplitContainerControl1.Panel1.Appearance.BackColor = System.Drawing.Color.White
        Me.SplitContainerControl1.Panel1.Appearance.Options.UseBackColor = True
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GridControlServerDetails)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Appearance.BackColor = System.Drawing.Color.White
        Me.SplitContainerControl1.Panel2.Appearance.Options.UseBackColor = True
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GridControlWorkstationDetails)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.SplitterPosition = 137
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.None
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(969, 566)
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(11, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Server Info"
        '
        'GridControlServerDetails
        '
        Me.GridControlServerDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridControlServerDetails.Location = New System.Drawing.Point(-2, 31)
        Me.GridControlServerDetails.MainView = Me.GridViewServerDetails
        Me.GridControlServerDetails.Name = "GridControlServerDetails"
        Me.GridControlServerDetails.Size = New System.Drawing.Size(969, 107)
        Me.GridControlServerDetails.TabIndex = 0
        Me.GridControlServerDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewServerDetails})
        '
        'GridViewServerDetails
        '
        Me.GridViewServerDetails.GridControl = Me.GridControlServerDetails
        Me.GridViewServerDetails.Name = "GridViewServerDetails"
        Me.GridViewServerDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewServerDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewServerDetails.OptionsBehavior.Editable = False
        Me.GridViewServerDetails.OptionsView.ShowGroupPanel = False
        Me.GridViewServerDetails.OptionsView.ShowIndicator = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(11, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Workstation Details"
        '
        'GridControlWorkstationDetails
        '
        Me.GridControlWorkstationDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridControlWorkstationDetails.Location = New System.Drawing.Point(-2, 30)
        Me.GridControlWorkstationDetails.MainView = Me.GridViewWorkstationDetails
        Me.GridControlWorkstationDetails.Name = "GridControlWorkstationDetails"
        Me.GridControlWorkstationDetails.Size = New System.Drawing.Size(969, 392)
        Me.GridControlWorkstationDetails.TabIndex = 1
        Me.GridControlWorkstationDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewWorkstationDetails})
        '
        'GridViewWorkstationDetails
        '
        Me.GridViewWorkstationDetails.GridControl = Me.GridControlWorkstationDetails
        Me.GridViewWorkstationDetails.Name = "GridViewWorkstationDetails"
        Me.GridViewWorkstationDetails.OptionsBehavior.Editable = False
        Me.GridViewWorkstationDetails.OptionsView.ShowGroupPanel = False
        Me.GridViewWorkstationDetails.OptionsView.ShowIndicator = False
        '
        'WorkstationAndServerDetailsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(969, 566)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Name = "WorkstationAndServerDetailsForm"
        Me.Text = "Server & Workstation Details"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GridControlServerDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewServerDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlWorkstationDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewWorkstationDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControlServerDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewServerDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlWorkstationDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewWorkstationDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
