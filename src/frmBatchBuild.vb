Imports System.Data.Odbc

Public Class frmBatchBuild

    Private Sub frmBatchBuild_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub LoadCustomers(ConStr As String)
        Dim Con As New OdbcConnection
        Dim Cmd As New OdbcCommand

        lvwCustomers.Items.Clear()

        Con.ConnectionString = ConStr
        Con.Open()

        Try
            Cmd.Connection = Con
            ' Rows with an empty or NULL install folder or update path are left out.
            Cmd.CommandText = "SELECT * FROM Customers WHERE FTPInstallFolder <> '' AND UpdatePath <> '' ORDER BY CustomerName"

            Dim Rd As OdbcDataReader
            Rd = Cmd.ExecuteReader
            Dim Item As ListViewItem
            While Rd.Read
                Item = New ListViewItem
                ' Appending "" turns a DBNull column into an empty string.
                Item.Text = Rd.Item("CustomerName") & ""
                Item.SubItems.Add(Rd.Item("FTPInstallFolder") & "")
                Item.SubItems.Add(Rd.Item("UpdatePath") & "")
                Item.Tag = Rd.Item("CustomerID")
                lvwCustomers.Items.Add(Item)
            End While

            Rd.Close()
        Finally
            Cmd.Dispose()
            Con.Close()
            Con.Dispose()
        End Try
    End Sub

    Private Sub btnBuild_Click(sender As System.Object, e As System.EventArgs) Handles btnBuild.Click
        Cursor = Cursors.WaitCursor
        ' Controls stay disabled while SetStatus calls DoEvents, so a second click cannot start an
        ' overlapping batch.
        btnBuild.Enabled = False
        lvwCustomers.Enabled = False
        txtBuildNumber.Enabled = False

        Try
            DoBuilds()
        Finally
            Cursor = Cursors.Default
            btnBuild.Enabled = True
            lvwCustomers.Enabled = True
            txtBuildNumber.Enabled = True
        End Try
    End Sub

    Public Sub DoBuilds()
        Dim BuildNumber As String = txtBuildNumber.Text
        Dim pwd As String = Environment.CurrentDirectory

        For Each Item As ListViewItem In lvwCustomers.CheckedItems
            SetStatus("Building " & Item.Text)

            ' SubItems(1) is FTPInstallFolder and SubItems(2) is UpdatePath, in the order
            ' LoadCustomers adds them.
            Dim FTPFolder As String = Item.SubItems(1).Text
            Dim Path As String = Item.SubItems(2).Text

            Dim proc As Process
            Dim procInfo As New ProcessStartInfo
            procInfo.FileName = "build.bat"
            procInfo.WorkingDirectory = pwd
            procInfo.Arguments = """" & FTPFolder & """ """ & BuildNumber & """ """ & Path & """"
            procInfo.WindowStyle = ProcessWindowStyle.Minimized
            proc = System.Diagnostics.Process.Start(procInfo)
            Using proc
                proc.WaitForExit()

                ' Any nonzero exit stops the batch, so the remaining checked customers are not built.
                If proc.ExitCode <> 0 Then
                    SetStatus("Error occured building " & Item.Text & ".", True)
                    Exit Sub
                End If
            End Using
        Next

        SetStatus("Builds Complete.")
    End Sub

    Public Sub SetStatus(Message As String, Optional Warning As Boolean = False)
        lblStatus.Text = Message
        If Warning Then
            lblStatus.ForeColor = Color.Red
        Else
            lblStatus.ForeColor = Color.Black
        End If
        ' Repaints the label before WaitForExit blocks the UI thread.
        Application.DoEvents()
    End Sub
End Class
