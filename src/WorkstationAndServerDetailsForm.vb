Public Class WorkstationAndServerDetailsForm
    Public Sub New(ByVal countyId As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        ' Both lists are fetched in the constructor, so any error from the service escapes New and
        ' the form is never shown.
        _LoadServerInfo(countyId)

        _LoadWorkstationDetails(countyId)

        ' This must run after both loads. The grids take their columns from the bound entity
        ' lists, so before binding, Columns("Id") and the others are Nothing and setting them
        ' throws.
        _FormatGridViews()
    End Sub

    Private Sub _FormatGridViews()
        GridViewServerDetails.Columns("Id").Visible = False
        GridViewServerDetails.Columns("CountyId").Visible = False
        GridViewServerDetails.Columns("LastRunDateTime").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridViewServerDetails.Columns("LastRunDateTime").DisplayFormat.FormatString = "{0:M/d/yyyy HH:mm tt}"

        GridViewWorkstationDetails.Columns("Id").Visible = False
        GridViewWorkstationDetails.Columns("CountyId").Visible = False
        GridViewWorkstationDetails.Columns("FirstRunDateTime").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridViewWorkstationDetails.Columns("FirstRunDateTime").DisplayFormat.FormatString = "{0:M/d/yyyy HH:mm tt}"
        GridViewWorkstationDetails.Columns("LastRunDateTime").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        GridViewWorkstationDetails.Columns("LastRunDateTime").DisplayFormat.FormatString = "{0:M/d/yyyy HH:mm tt}"
    End Sub

    Private Sub _LoadServerInfo(ByVal countyId As Integer)
        Dim apexProductsService As New Services.ApexProductsService()

        Dim serverInfoList As System.Collections.Generic.List(Of BrateNoCommon.Entities.CountyServerInfoEntity) = apexProductsService.GetServerInfo(countyId)

        GridControlServerDetails.DataSource = serverInfoList
    End Sub

    Private Sub _LoadWorkstationDetails(ByVal countyId As Integer)
        Dim apexProductsService As New Services.ApexProductsService()

        Dim workstationDetailList As System.Collections.Generic.List(Of BrateNoCommon.Entities.CountyWorkstationDetailEntity) = apexProductsService.GetWorkstationDetails(countyId)

        GridControlWorkstationDetails.DataSource = workstationDetailList
    End Sub

End Class
