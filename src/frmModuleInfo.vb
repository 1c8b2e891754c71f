Public Class frmModuleInfo

    ''' <summary>
    ''' Caller sets both before ShowDialog and should read them back only after DialogResult OK.
    ''' </summary>
    Public Expiration As Date
    Public Users As Integer

    Private Sub frmModuleInfo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        dtExpiration.Value = Expiration
        txtUsers.Text = Users
    End Sub
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Expiration = dtExpiration.Value
        ' Val reads leading digits only: "12a" gives 12, empty text gives 0.
        Users = Val(txtUsers.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
