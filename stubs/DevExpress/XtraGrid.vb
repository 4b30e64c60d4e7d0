' Stand-in for the DevExpress WinForms grid (XtraGrid) that the program's forms use: a GridControl and its
' GridView together make one System.Windows.Forms.DataGridView; only the members the program calls are here.

Namespace DevExpress.XtraGrid

    Public Class GridLevelNode
        Public Property RelationName As String
        Public ReadOnly Property Nodes As New List(Of GridLevelNode)
    End Class

    ''' <summary>The grid control: a DataGridView whose columns, rows and events belong to its GridView.</summary>
    Public Class GridControl
        Inherits DataGridView

        Private _mainView As Views.Base.BaseView

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            MultiSelect = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Sub

        Public ReadOnly Property ViewCollection As New List(Of Views.Base.BaseView)
        Public ReadOnly Property RepositoryItems As New List(Of XtraEditors.Repository.RepositoryItem)
        Public ReadOnly Property LevelTree As New GridLevelNode

        Public Property MainView As Views.Base.BaseView
            Get
                Return _mainView
            End Get
            Set(ByVal value As Views.Base.BaseView)
                _mainView = value
                Dim view = TryCast(value, Views.Grid.GridView)
                If view IsNot Nothing AndAlso view.GridControl IsNot Me Then view.GridControl = Me
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Enum ShowFilterPanelMode
        [Default]
        Never
    End Enum

    Public Class BaseView
        Inherits ComponentModel.Component
        Implements ComponentModel.ISupportInitialize

        Public Property Name As String

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, whereas in DevExpress they hold back
        ''' layout updates until EndInit is called.
        ''' </summary>
        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A cell about to be drawn; the colours set in Appearance are used to draw it.</summary>
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs

        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As New Utils.AppearanceObject
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridHitInfo
        Public Property InRow As Boolean
    End Class

    Public Class GridOptionsView
        Private ReadOnly _view As GridView
        Private _showIndicator As Boolean = True

        Friend Sub New(ByVal view As GridView)
            _view = view
        End Sub

        ''' <summary>
        ''' ShowGroupPanel and ShowFilterPanelMode are stored but never read in this stub, so no
        ''' group panel or filter panel is ever shown, unlike DevExpress, where they control those
        ''' panels.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode

        ''' <summary>The row headers at the left of the grid.</summary>
        Public Property ShowIndicator As Boolean
            Get
                Return _showIndicator
            End Get
            Set(ByVal value As Boolean)
                _showIndicator = value
                _view.Sync()
            End Set
        End Property
    End Class

    Public Class GridOptionsBehavior
        Private ReadOnly _view As GridView
        Private _editable As Boolean = True

        Friend Sub New(ByVal view As GridView)
            _view = view
        End Sub

        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                _view.Sync()
            End Set
        End Property
    End Class

    Public Class GridOptionsSelection
        ''' <summary>
        ''' EnableAppearanceFocusedCell is stored but never read in this stub, unlike DevExpress,
        ''' where it controls how the focused cell is highlighted.
        ''' </summary>
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    ''' <summary>The rows and columns of a GridControl: builds the grid's columns and raises the view's events.</summary>
    Public Class GridView
        Inherits Base.BaseView

        Private Const InvalidRowHandle As Integer = Integer.MinValue
        Private WithEvents _grid As XtraGrid.GridControl
        Private _focusedRow As Integer = InvalidRowHandle

        Public Sub New()
            Columns = New Columns.GridColumnCollection(Me)
            OptionsView = New GridOptionsView(Me)
            OptionsBehavior = New GridOptionsBehavior(Me)
        End Sub

        Public Event CustomDrawCell(ByVal sender As Object, ByVal e As Base.RowCellCustomDrawEventArgs)
        Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As Base.FocusedRowChangedEventArgs)
        Public Event DoubleClick As EventHandler
        Public Event MouseUp As MouseEventHandler

        Public ReadOnly Property Columns As Columns.GridColumnCollection
        Public ReadOnly Property OptionsView As GridOptionsView
        Public ReadOnly Property OptionsBehavior As GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection

        Public Property GridControl As XtraGrid.GridControl
            Get
                Return _grid
            End Get
            Set(ByVal value As XtraGrid.GridControl)
                _grid = value
                If value IsNot Nothing AndAlso value.MainView IsNot Me Then value.MainView = Me
                Sync()
            End Set
        End Property

        ''' <summary>Builds the grid's columns from the view's, in their VisibleIndex order (hidden ones last).</summary>
        Friend Sub Sync()
            If _grid Is Nothing Then Return
            _grid.RowHeadersVisible = OptionsView.ShowIndicator
            _grid.Columns.Clear()
            For Each column In Columns.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex))
                _grid.Columns.Add(column.CreateColumn())
            Next
        End Sub

        ''' <summary>The focused row; the first row while the grid has rows and no current cell.</summary>
        Public ReadOnly Property FocusedRowHandle As Integer
            Get
                If _grid Is Nothing OrElse _grid.Rows.Count = 0 Then Return InvalidRowHandle
                Return Math.Max(_grid.CurrentCellAddress.Y, 0)
            End Get
        End Property

        ''' <summary>The value of a field of the row's data, shown in a column or not.</summary>
        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            If _grid Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _grid.Rows.Count Then Return Nothing
            Dim rowView = TryCast(_grid.Rows(rowHandle).DataBoundItem, DataRowView)
            If rowView IsNot Nothing Then
                Return If(rowView.Row.Table.Columns.Contains(fieldName), rowView.Row(fieldName), Nothing)
            End If
            Dim column = Columns.FirstOrDefault(Function(c) c.FieldName = fieldName AndAlso c.ViewColumn IsNot Nothing)
            Return If(column Is Nothing, Nothing, _grid.Rows(rowHandle).Cells(column.ViewColumn.Index).Value)
        End Function

        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        Private Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            If _grid Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= _grid.Rows.Count Then Return
            Dim rowView = TryCast(_grid.Rows(rowHandle).DataBoundItem, DataRowView)
            If rowView IsNot Nothing Then
                rowView.Row(fieldName) = value
            Else
                Dim column = Columns.FirstOrDefault(Function(c) c.FieldName = fieldName AndAlso c.ViewColumn IsNot Nothing)
                If column IsNot Nothing Then _grid.Rows(rowHandle).Cells(column.ViewColumn.Index).Value = value
            End If
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal fieldName As String, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, fieldName, value)
        End Sub

        Public Function CalcHitInfo(ByVal pt As Point) As GridHitInfo
            Return New GridHitInfo With {.InRow = _grid IsNot Nothing AndAlso _grid.HitTest(pt.X, pt.Y).RowIndex >= 0}
        End Function

        Friend ReadOnly Property Editable As Boolean
            Get
                Return OptionsBehavior.Editable
            End Get
        End Property

        Private Function ColumnAt(ByVal index As Integer) As Columns.GridColumn
            Return Columns.FirstOrDefault(Function(c) c.ViewColumn IsNot Nothing AndAlso c.ViewColumn.Index = index)
        End Function

        Private Sub Grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles _grid.CellFormatting
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            ' The arguments carry only the row handle and an appearance in this stub, and the
            ' event is raised while the DataGridView formats a cell; in DevExpress, handlers of
            ' CustomDrawCell also get the column, the cell value, graphics and bounds.
            Dim args As New Base.RowCellCustomDrawEventArgs(e.RowIndex)
            RaiseEvent CustomDrawCell(Me, args)
            If Not args.Appearance.ForeColor.IsEmpty Then
                e.CellStyle.ForeColor = args.Appearance.ForeColor
                e.CellStyle.SelectionForeColor = args.Appearance.ForeColor
            End If
            If Not args.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = args.Appearance.BackColor
        End Sub

        Private Sub Grid_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _grid.CurrentCellChanged
            Dim row = FocusedRowHandle
            If row = _focusedRow Then Return
            _focusedRow = row
            ' Colours drawn for the focused row change with it.
            _grid.Invalidate()
            RaiseEvent FocusedRowChanged(Me, New Base.FocusedRowChangedEventArgs)
        End Sub

        ''' <summary>A click on a check box cell asks the column's editor (EditValueChanging, which may cancel) before the row takes the new value.</summary>
        Private Sub Grid_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _grid.CellMouseUp
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.Button <> MouseButtons.Left Then Return
            Dim column = ColumnAt(e.ColumnIndex)
            Dim checkEdit = TryCast(column?.ColumnEdit, XtraEditors.Repository.RepositoryItemCheckEdit)
            If checkEdit Is Nothing OrElse Not column.IsEditable Then Return
            Dim oldValue = GetRowCellValue(e.RowIndex, column.FieldName)
            Dim args As New XtraEditors.Controls.ChangingEventArgs(Not (TypeOf oldValue Is Boolean AndAlso CBool(oldValue)))
            checkEdit.RaiseEditValueChanging(checkEdit, args)
            If Not args.Cancel Then SetRowCellValue(e.RowIndex, column.FieldName, args.NewValue)
            checkEdit.RaiseMouseUp(checkEdit, New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta))
        End Sub

        Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _grid.DoubleClick
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Private Sub Grid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _grid.MouseUp
            RaiseEvent MouseUp(Me, e)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Private ReadOnly _column As GridColumn
        Private _allowEdit As Boolean = True
        Private _showCaption As Boolean = True

        Friend Sub New(ByVal column As GridColumn)
            _column = column
        End Sub

        Public Property AllowEdit As Boolean
            Get
                Return _allowEdit
            End Get
            Set(ByVal value As Boolean)
                _allowEdit = value
                _column.Apply()
            End Set
        End Property

        Public Property ShowCaption As Boolean
            Get
                Return _showCaption
            End Get
            Set(ByVal value As Boolean)
                _showCaption = value
                _column.Apply()
            End Set
        End Property
    End Class

    Public Class OptionsColumnFilter
        ''' <summary>
        ''' AllowFilter and AllowAutoFilter are stored but never read in this stub, so no filtering
        ''' is offered, unlike DevExpress, where they control column filtering.
        ''' </summary>
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
    End Class

    Public Class GridColumnCollection
        Inherits ObjectModel.Collection(Of GridColumn)

        Private ReadOnly _view As Views.Grid.GridView

        Friend Sub New(ByVal view As Views.Grid.GridView)
            _view = view
        End Sub

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each column In columns
                column.View = _view
                Add(column)
            Next
            _view.Sync()
        End Sub
    End Class

    ''' <summary>A column of a GridView, shown by a DataGridView column bound to its FieldName.</summary>
    Public Class GridColumn
        Inherits ComponentModel.Component

        Friend View As Views.Grid.GridView
        Friend ViewColumn As DataGridViewColumn
        Private _caption As String = ""
        Private _fieldName As String = ""
        Private _visible As Boolean
        Private _visibleIndex As Integer = -1
        Private _width As Integer = 75
        Private _columnEdit As XtraEditors.Repository.RepositoryItem

        Public Sub New()
            OptionsColumn = New OptionsColumn(Me)
            DisplayFormat.Changed = AddressOf Apply
        End Sub

        Public Property Name As String
        ''' <summary>
        ''' MaxWidth and UnboundType are stored but never read in this stub: Apply uses neither of
        ''' them, unlike DevExpress, where MaxWidth limits the column's width and UnboundType makes
        ''' the column unbound.
        ''' </summary>
        Public Property MaxWidth As Integer
        Public Property UnboundType As Data.UnboundColumnType
        Public ReadOnly Property OptionsColumn As OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                Apply()
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(ByVal value As String)
                _fieldName = value
                Apply()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(ByVal value As Integer)
                _width = value
                Apply()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Apply()
            End Set
        End Property

        ''' <summary>The column's place among the shown columns; -1 hides it.</summary>
        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(ByVal value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                If View IsNot Nothing Then View.Sync()
            End Set
        End Property

        ''' <summary>The editor of the column's cells; a RepositoryItemCheckEdit shows check boxes.</summary>
        Public Property ColumnEdit As XtraEditors.Repository.RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(ByVal value As XtraEditors.Repository.RepositoryItem)
                _columnEdit = value
                If View IsNot Nothing Then View.Sync()
            End Set
        End Property

        Friend ReadOnly Property IsEditable As Boolean
            Get
                Return OptionsColumn.AllowEdit AndAlso (View Is Nothing OrElse View.Editable)
            End Get
        End Property

        Friend Function CreateColumn() As DataGridViewColumn
            If TypeOf _columnEdit Is XtraEditors.Repository.RepositoryItemCheckEdit Then
                ViewColumn = New DataGridViewCheckBoxColumn
            Else
                ViewColumn = New DataGridViewTextBoxColumn
            End If
            Apply()
            Return ViewColumn
        End Function

        Friend Sub Apply()
            If ViewColumn Is Nothing Then Return
            ViewColumn.Name = Name
            ViewColumn.DataPropertyName = _fieldName
            ViewColumn.HeaderText = If(OptionsColumn.ShowCaption, If(_caption = "", _fieldName, _caption), "")
            ViewColumn.Width = Math.Max(_width, ViewColumn.MinimumWidth)
            ViewColumn.Visible = _visible
            ViewColumn.DefaultCellStyle.Format = DisplayFormat.FormatString
            ' Check boxes change through the view (EditValueChanging), not by the DataGridView itself.
            ViewColumn.ReadOnly = TypeOf ViewColumn Is DataGridViewCheckBoxColumn OrElse Not IsEditable
        End Sub
    End Class

End Namespace
