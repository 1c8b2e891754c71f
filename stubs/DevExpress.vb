' Stand-in for the DevExpress suite (XtraGrid, XtraEditors, Utils), a commercial library that no
' registry here serves. It holds only the types and members that WorkstationAndServerDetailsForm
' uses, built on Windows Forms: the grid shows a column per property of the bound items and a row
' per item, hides invisible columns and formats DateTime columns through their DisplayFormat; the
' split container shows its two panels one above the other (or side by side when Horizontal).

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum FormatType
        None
        DateTime
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
        HotFlat
    End Enum

End Namespace

Namespace DevExpress.XtraEditors

    Public Enum SplitFixedPanel
        None
    End Enum

    Public Class SplitGroupPanel
        Inherits Panel

        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject

        Public Overrides Property BackColor As Color
            Get
                If Appearance.Options.UseBackColor Then Return Appearance.BackColor
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                MyBase.BackColor = value
            End Set
        End Property
    End Class

    Public Class SplitContainerControl
        Inherits Control
        Implements ISupportInitialize

        Private _horizontal As Boolean = True
        Private _splitterPosition As Integer = 100

        Public ReadOnly Property Panel1 As New SplitGroupPanel
        Public ReadOnly Property Panel2 As New SplitGroupPanel
        Public Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Property FixedPanel As SplitFixedPanel

        Public Sub New()
            Controls.Add(Panel2)
            Controls.Add(Panel1)
            Panel2.Dock = DockStyle.Fill
            Arrange()
        End Sub

        ''' <summary>
        ''' True puts Panel1 left of Panel2, False above it.
        ''' </summary>
        Public Property Horizontal As Boolean
            Get
                Return _horizontal
            End Get
            Set(value As Boolean)
                _horizontal = value
                Arrange()
            End Set
        End Property

        ''' <summary>
        ''' Panel1's width when Horizontal, else its height.
        ''' </summary>
        Public Property SplitterPosition As Integer
            Get
                Return _splitterPosition
            End Get
            Set(value As Integer)
                _splitterPosition = value
                Arrange()
            End Set
        End Property

        Private Sub Arrange()
            If _horizontal Then
                Panel1.Dock = DockStyle.Left
                Panel1.Width = _splitterPosition
            Else
                Panel1.Dock = DockStyle.Top
                Panel1.Height = _splitterPosition
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid

    ''' <summary>
    ''' A grid bound to a list: setting DataSource makes a GridColumn per property of the
    ''' list's items, named after it.
    ''' </summary>
    Public Class GridControl
        Inherits DataGridView

        Public Property MainView As DevExpress.XtraGrid.Views.Base.BaseView
        Public ReadOnly Property ViewCollection As New List(Of DevExpress.XtraGrid.Views.Base.BaseView)

        ''' <summary>
        ''' The columns share the grid's width, as the suite's grid does by default.
        ''' </summary>
        Public Sub New()
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End Sub

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(value As Object)
                AutoGenerateColumns = False
                Columns.Clear()
                For Each prop As PropertyDescriptor In ListBindingHelper.GetListItemProperties(value)
                    Columns.Add(New DevExpress.XtraGrid.Columns.GridColumn With {.Name = prop.Name, .DataPropertyName = prop.Name, .HeaderText = prop.Name})
                Next
                MyBase.DataSource = value
            End Set
        End Property

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            Dim column = TryCast(Columns(e.ColumnIndex), DevExpress.XtraGrid.Columns.GridColumn)
            If column IsNot Nothing AndAlso column.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime AndAlso TypeOf e.Value Is DateTime Then
                e.Value = String.Format(column.DisplayFormat.FormatString, e.Value)
                e.FormattingApplied = True
            End If
            MyBase.OnCellFormatting(e)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class GridColumn
        Inherits DataGridViewTextBoxColumn

        Public ReadOnly Property DisplayFormat As New DevExpress.Utils.FormatInfo
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public MustInherit Class BaseView
        Implements ISupportInitialize

        Public Property GridControl As DevExpress.XtraGrid.GridControl
        Public Property Name As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Hands the view's options to its grid.
        ''' </summary>
        Public MustOverride Sub EndInit() Implements ISupportInitialize.EndInit
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowDeleteRows As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property Editable As Boolean = True
    End Class

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
    End Class

    Public Class GridColumnCollection
        Private ReadOnly _view As GridView

        Public Sub New(view As GridView)
            _view = view
        End Sub

        ''' <summary>
        ''' The column bound to that property, or Nothing before the grid has a DataSource.
        ''' </summary>
        Default Public ReadOnly Property Item(fieldName As String) As DevExpress.XtraGrid.Columns.GridColumn
            Get
                Return TryCast(_view.GridControl.Columns(fieldName), DevExpress.XtraGrid.Columns.GridColumn)
            End Get
        End Property
    End Class

    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.BaseView

        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property Columns As GridColumnCollection

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        ''' <summary>
        ''' The grid has no group panel, so ShowGroupPanel has nothing to show.
        ''' </summary>
        Public Overrides Sub EndInit()
            GridControl.ReadOnly = Not OptionsBehavior.Editable
            GridControl.AllowUserToAddRows = OptionsBehavior.AllowAddRows <> DevExpress.Utils.DefaultBoolean.False
            GridControl.AllowUserToDeleteRows = OptionsBehavior.AllowDeleteRows <> DevExpress.Utils.DefaultBoolean.False
            GridControl.RowHeadersVisible = OptionsView.ShowIndicator
        End Sub
    End Class

End Namespace
