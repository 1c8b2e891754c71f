Imports System.IO
Imports BelvaNex

Public Class BatchBuildTests
    ''' <summary>
    ''' All build output for these tests goes under this one temp folder, which the constructor
    ''' wipes and recreates, so logs from an earlier run can't reach the assertions.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "belvanex-builds")

    Public Sub New()
        Db.Reset()
        ' Only the adams and cole folders are created; customer 2's UpdatePath points at a baker
        ' folder that is never made, and the failing-build test expects Baker City to fail.
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Path.Combine(Folder, "adams"))
        Directory.CreateDirectory(Path.Combine(Folder, "cole"))
        Db.Exec("UPDATE Customers SET FTPInstallFolder = ?, UpdatePath = ? WHERE CustomerID = 3", "cole", Path.Combine(Folder, "cole"))
        Db.Exec("UPDATE Customers SET UpdatePath = ? WHERE CustomerID = 1", Path.Combine(Folder, "adams"))
        Db.Exec("UPDATE Customers SET UpdatePath = ? WHERE CustomerID = 2", Path.Combine(Folder, "baker"))
        ' Set last, after the data and folders are ready, so any build the form starts runs with
        ' this as its current directory.
        Environment.CurrentDirectory = Path.Combine(Db.Root, "stubs")
    End Sub

    ''' <summary>
    ''' Loads and shows the form, enters build number 123, ticks exactly the named customers (every
    ''' other row gets Checked = False), then clicks Build and returns the still-open form for
    ''' assertions.
    ''' </summary>
    Private Function Build(checkedNames As String()) As frmBatchBuild
        Dim form As New frmBatchBuild
        form.LoadCustomers(BelvaNex.DataModule.ConnectionString)
        form.Show()
        form.txtBuildNumber.Text = "123"
        For Each item As ListViewItem In form.lvwCustomers.Items
            item.Checked = checkedNames.Contains(item.Text)
        Next
        form.btnBuild.PerformClick()
        Return form
    End Function

    Private Function Log(customer As String) As String
        Dim file = Path.Combine(Folder, customer, "builds.log")
        ' A missing log means that customer was never built, and it is reported as an empty
        ' string.
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    <Fact>
    Public Sub ListsOnlyCustomersWithAnFtpFolderAndUpdatePathByName()
        ' Each of the three extra rows lacks something except the first: the second has an empty
        ' UpdatePath and the third a NULL FTPInstallFolder, so only Able Town joins the list,
        ' sorted by name.
        Db.Exec("INSERT INTO Customers (CustomerName, CustomerKey, FTPInstallFolder, UpdatePath) VALUES ('Able Town', 'ABLE', 'able', '/tmp'), ('Aaron', 'AARON', 'aaron', ''), ('Zulu', 'ZULU', NULL, '/tmp')")
        Dim form As New frmBatchBuild
        form.LoadCustomers(BelvaNex.DataModule.ConnectionString)
        Assert.Equal({"Able Town", "Adams County", "Baker City", "Cole Resale"}, form.lvwCustomers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub BuildsEachTickedCustomer()
        Dim form = Build({"Adams County", "Cole Resale"})
        ' Each built customer's log holds its folder name, a space, the build number 123 and a
        ' line feed.
        Assert.Equal({"adams 123" & vbLf, "cole 123" & vbLf}, {Log("adams"), Log("cole")})
        ' After a successful batch the status is black, and the button, list and build number box
        ' are all enabled again.
        Assert.Equal("Builds Complete.|Black|True|True|True", String.Join("|", form.lblStatus.Text, form.lblStatus.ForeColor.Name, form.btnBuild.Enabled, form.lvwCustomers.Enabled, form.txtBuildNumber.Enabled))
        form.Close()
    End Sub

    <Fact>
    Public Sub AFailingBuildStopsTheBatchInRed()
        Dim form = Build({"Adams County", "Baker City", "Cole Resale"})
        ' Adams, before the failing Baker City, is built, but Cole, after it, is not, so the batch
        ' stops at the first failure instead of skipping it.
        Assert.Equal({"adams 123" & vbLf, ""}, {Log("adams"), Log("cole")})
        ' The status names the failing customer in red, and Build is enabled again.
        Assert.Equal("Error occured building Baker City.|Red|True", String.Join("|", form.lblStatus.Text, form.lblStatus.ForeColor.Name, form.btnBuild.Enabled))
        form.Close()
    End Sub
End Class
