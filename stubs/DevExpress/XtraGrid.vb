' Stand-in for the DevExpress grid (DevExpress.XtraGrid) that src/ names, written on plain WinForms:
' GridControl hosts a DataGridView in virtual mode, and its GridView shows the DataSource through the
' view's visible columns, writes edits to the data, keeps a new-item row and raises the view's events.
Imports System.IO
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports NPOI.HSSF.UserModel

Namespace DevExpress.XtraGrid

    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Public Const NewItemRowHandle As Integer = Integer.MinValue + 1

        Friend ReadOnly Grid As New GridSurface
        Private ReadOnly _caption As New Label
        Private _view As BaseView
        Private _source As Object
        Private _initializing As Boolean

        Public ReadOnly Property ViewCollection As New ItemCollection(Of BaseView)
        Public ReadOnly Property RepositoryItems As New ItemCollection(Of RepositoryItem)

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Grid.VirtualMode = True
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.MultiSelect = False
            Grid.BackgroundColor = SystemColors.Window
            _caption.Dock = DockStyle.Top
            _caption.TextAlign = ContentAlignment.MiddleCenter
            _caption.Visible = False
            ' The grid is added first so that the caption docks above it.
            Controls.Add(Grid)
            Controls.Add(_caption)
        End Sub

        Public Property MainView As BaseView
            Get
                Return _view
            End Get
            Set(value As BaseView)
                _view = value
                value.GridControl = Me
                If TypeOf value Is GridView Then DirectCast(value, GridView).Attach(Me)
                Rebind()
            End Set
        End Property

        ''' <summary>A DataTable or DataView; setting it again shows the data afresh.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                _source = value
                Rebind()
            End Set
        End Property

        Friend Sub Rebind()
            Dim view As GridView = TryCast(_view, GridView)
            If _initializing OrElse view Is Nothing Then Return
            _caption.Text = view.ViewCaption
            _caption.Visible = view.OptionsView.ShowViewCaption
            If TypeOf _source Is DataTable Then
                view.Bind(DirectCast(_source, DataTable).DefaultView)
            Else
                view.Bind(TryCast(_source, DataView))
            End If
        End Sub

        Friend Sub ShowCaption(text As String)
            _caption.Text = text
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Rebind()
        End Sub

        ''' <summary>Writes the visible columns (captions as the first row) and the rows as an Excel 97 file.</summary>
        Public Sub ExportToXls(path As String)
            Dim view As GridView = _view
            Dim book As New HSSFWorkbook
            Dim sheet = book.CreateSheet("Sheet1")
            Dim columns As List(Of GridColumn) = view.VisibleColumns
            Dim head = sheet.CreateRow(0)
            For i As Integer = 0 To columns.Count - 1
                head.CreateCell(i).SetCellValue(columns(i).HeaderText)
            Next
            For r As Integer = 0 To view.DataCount - 1
                Dim line = sheet.CreateRow(r + 1)
                For i As Integer = 0 To columns.Count - 1
                    Dim value As Object = view.GetRowCellValue(r, columns(i))
                    If value Is Nothing OrElse IsDBNull(value) Then Continue For
                    Select Case Type.GetTypeCode(value.GetType())
                        Case TypeCode.SByte To TypeCode.Decimal
                            line.CreateCell(i).SetCellValue(CDbl(value))
                        Case Else
                            line.CreateCell(i).SetCellValue(value.ToString())
                    End Select
                Next
            Next
            Using file As New FileStream(path, FileMode.Create)
                book.Write(file)
            End Using
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class GridColumn
        Public Property Name As String
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property ColumnEdit As RepositoryItem
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New AppearanceObject

        Friend ReadOnly Property HeaderText As String
            Get
                Return If(Caption = "", FieldName, Caption)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Friend Initializing As Boolean
        Private _caption As String = ""

        Public Property Name As String
        Public Property GridControl As GridControl

        Public Property ViewCaption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                If GridControl IsNot Nothing Then GridControl.ShowCaption(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            If GridControl IsNot Nothing Then GridControl.Rebind()
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView
        Public ReadOnly Property Columns As New ItemCollection(Of GridColumn)
    End Class

    Public Class RowObjectEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle
            Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        ''' <summary>The DataRowView of the row.</summary>
        Public ReadOnly Property Row As Object
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, cellValue As Object, appearance As AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        ''' <summary>The colours the cell is painted with; a handler may change them.</summary>
        Public ReadOnly Property Appearance As AppearanceObject
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo

    Public Class GridHitInfo
        ''' <summary>The point tested, in GridControl coordinates.</summary>
        Public Property HitPoint As Point
        ''' <summary>The row under the point, or GridControl.InvalidRowHandle.</summary>
        Public Property RowHandle As Integer
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum DrawFocusRectStyle
        CellFocus
        RowFocus
        None
    End Enum

    Public Class GridOptionsView
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowViewCaption As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property Editable As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property Row As New AppearanceObject
    End Class

    Public Class IndicatorInfo
        Public Property IsRowIndicator As Boolean
        Public Property DisplayText As String = ""
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, info As IndicatorInfo)
            Me.RowHandle = rowHandle
            Me.Info = info
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Info As IndicatorInfo
    End Class

    ''' <summary>
    ''' Rows are addressed by handles: 0, 1, ... in the order of the bound DataView, and
    ''' GridControl.NewItemRowHandle for the new-item row, whose DataRow is added to the table only when
    ''' the row is left (another row is focused, the grid loses focus, or UpdateCurrentRow is called).
    ''' </summary>
    Public Class GridView
        Inherits ColumnView

        Public Event RowUpdated(sender As Object, e As RowObjectEventArgs)
        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs)
        Public Event CustomDrawRowIndicator(sender As Object, e As RowIndicatorCustomDrawEventArgs)
        Public Event KeyDown As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler

        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property IndicatorWidth As Integer = -1
        Public Property FocusRectStyle As DrawFocusRectStyle

        Private _grid As GridSurface
        Private _data As DataView
        Private _focused As Integer = GridControl.InvalidRowHandle
        Private _newRow As DataRow          ' the new-item row being typed, not yet in the table
        Private _editedRow As DataRowView   ' an existing row changed since it was focused
        Private _editedHandle As Integer
        Private _syncing As Boolean
        Private _cellMoved As Boolean       ' the current cell moved since the last mouse press

        Friend Sub Attach(control As GridControl)
            If _grid Is control.Grid Then Return
            _grid = control.Grid
            AddHandler _grid.CellValueNeeded, Sub(s, e) e.Value = GetRowCellValue(HandleOf(e.RowIndex), ColumnAt(e.ColumnIndex))
            AddHandler _grid.CellValuePushed, AddressOf OnCellValuePushed
            AddHandler _grid.CurrentCellChanged, AddressOf OnCurrentCellChanged
            AddHandler _grid.Reset, Sub(s, e) SyncRows()
            AddHandler _grid.EnterKey, AddressOf OnEnterKey
            AddHandler _grid.Leave, Sub(s, e) Defer()
            AddHandler _grid.CellFormatting, AddressOf OnCellFormatting
            AddHandler _grid.RowPostPaint, AddressOf OnRowPostPaint
            AddHandler _grid.CellClick, AddressOf OnCellClick
            ' A click on a row header focuses that row, as a click on one of its cells does (Mono raises
            ' no RowHeaderMouseClick for it).
            AddHandler _grid.MouseClick, Sub(s, e)
                                             Dim hit As DataGridView.HitTestInfo = _grid.HitTest(e.X, e.Y)
                                             If hit.Type = DataGridViewHitTestType.RowHeader AndAlso hit.RowIndex >= 0 AndAlso _grid.ColumnCount > 0 Then _grid.CurrentCell = _grid(If(_grid.CurrentCell Is Nothing, 0, _grid.CurrentCell.ColumnIndex), hit.RowIndex)
                                         End Sub
            ' A value that does not fit the column's type keeps the editor open until it is corrected.
            AddHandler _grid.DataError, Sub(s, e) e.ThrowException = False
            AddHandler _grid.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, e)
            AddHandler _grid.MouseDown, Sub(s, e)
                                            _cellMoved = False
                                            RaiseEvent MouseDown(Me, ToControl(e))
                                        End Sub
            AddHandler _grid.MouseMove, Sub(s, e) RaiseEvent MouseMove(Me, ToControl(e))
        End Sub

        Private Function ToControl(e As MouseEventArgs) As MouseEventArgs
            Return New MouseEventArgs(e.Button, e.Clicks, e.X + _grid.Left, e.Y + _grid.Top, e.Delta)
        End Function

        Friend ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Dim list As New List(Of GridColumn)
                For Each c As GridColumn In Columns
                    If c.Visible Then list.Add(c)
                Next
                ' Columns without an index go last, in the order they were added.
                Return list.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ToList()
            End Get
        End Property

        Friend ReadOnly Property DataCount As Integer
            Get
                Return If(_data Is Nothing, 0, _data.Count)
            End Get
        End Property

        Private ReadOnly Property NewRowShown As Boolean
            Get
                Return _data IsNot Nothing AndAlso OptionsBehavior.Editable AndAlso OptionsBehavior.AllowAddRows <> DefaultBoolean.False AndAlso
                    (OptionsView.NewItemRowPosition <> NewItemRowPosition.None OrElse OptionsBehavior.AllowAddRows = DefaultBoolean.True)
            End Get
        End Property

        Private ReadOnly Property NewRowOnTop As Boolean
            Get
                Return NewRowShown AndAlso OptionsView.NewItemRowPosition = NewItemRowPosition.Top
            End Get
        End Property

        Private Function HandleOf(index As Integer) As Integer
            If NewRowOnTop Then Return If(index = 0, GridControl.NewItemRowHandle, index - 1)
            If NewRowShown AndAlso index = DataCount Then Return GridControl.NewItemRowHandle
            Return index
        End Function

        Private Function IndexOf(handle As Integer) As Integer
            If handle = GridControl.NewItemRowHandle Then
                If Not NewRowShown Then Return -1
                Return If(NewRowOnTop, 0, DataCount)
            End If
            If handle < 0 OrElse handle >= DataCount Then Return -1
            Return If(NewRowOnTop, handle + 1, handle)
        End Function

        Private Function ColumnAt(index As Integer) As GridColumn
            Return DirectCast(_grid.Columns(index).Tag, GridColumn)
        End Function

        ''' <summary>Shows a new DataView (or none): the pending row is dropped and the columns are laid out again.</summary>
        Friend Sub Bind(data As DataView)
            If _data IsNot Nothing Then RemoveHandler _data.ListChanged, AddressOf OnListChanged
            _data = data
            If _data IsNot Nothing Then AddHandler _data.ListChanged, AddressOf OnListChanged
            _newRow = Nothing
            _editedRow = Nothing
            _focused = If(DataCount > 0, 0, GridControl.InvalidRowHandle)
            If _grid Is Nothing OrElse Initializing Then Return
            _syncing = True
            _grid.RowCount = 0
            _grid.Columns.Clear()
            _grid.ReadOnly = Not OptionsBehavior.Editable
            _grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            If IndicatorWidth > 0 Then _grid.RowHeadersWidth = IndicatorWidth
            If Appearance.Row.Options.UseTextOptions Then
                Dim aligns() As DataGridViewContentAlignment = {DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.MiddleLeft,
                    DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleRight}
                _grid.DefaultCellStyle.Alignment = aligns(Appearance.Row.TextOptions.HAlignment)
            End If
            For Each c As GridColumn In VisibleColumns
                Dim column As DataGridViewColumn
                If TypeOf c.ColumnEdit Is RepositoryItemComboBox Then
                    column = New DataGridViewColumn(New ComboCell)
                Else
                    column = New DataGridViewTextBoxColumn
                End If
                column.HeaderText = c.HeaderText
                ' The columns share the grid's width in proportion to their widths.
                column.FillWeight = c.Width
                column.ReadOnly = Not c.OptionsColumn.AllowEdit OrElse c.OptionsColumn.ReadOnly
                column.SortMode = DataGridViewColumnSortMode.NotSortable
                ' Typed text is parsed to the field's type before it reaches the row.
                column.ValueType = If(_data IsNot Nothing AndAlso _data.Table.Columns.Contains(c.FieldName), _data.Table.Columns(c.FieldName).DataType, GetType(String))
                column.Tag = c
                _grid.Columns.Add(column)
            Next
            _syncing = False
            SyncRows()
        End Sub

        ''' <summary>Brings the number of grid rows in line with the data and shows the focused row.</summary>
        Private Sub SyncRows()
            If _grid Is Nothing OrElse Initializing Then Return
            _syncing = True
            Dim count As Integer = If(_grid.Columns.Count = 0, 0, DataCount + If(NewRowShown, 1, 0))
            If _grid.RowCount <> count Then _grid.RowCount = count
            Dim index As Integer = IndexOf(_focused)
            If index >= 0 AndAlso _grid.Columns.Count > 0 AndAlso (_grid.CurrentCell Is Nothing OrElse _grid.CurrentCell.RowIndex <> index) Then
                _grid.CurrentCell = _grid(If(_grid.CurrentCell Is Nothing, 0, _grid.CurrentCell.ColumnIndex), index)
            ElseIf index < 0 AndAlso _focused <> GridControl.NewItemRowHandle AndAlso _grid.CurrentCell IsNot Nothing Then
                _focused = HandleOf(_grid.CurrentCell.RowIndex)
            End If
            _grid.Invalidate()
            _syncing = False
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged Then
                If _grid IsNot Nothing AndAlso IndexOf(e.NewIndex) >= 0 AndAlso IndexOf(e.NewIndex) < _grid.RowCount Then _grid.InvalidateRow(IndexOf(e.NewIndex))
            Else
                SyncRows()
            End If
        End Sub

        Private Sub OnCurrentCellChanged(sender As Object, e As EventArgs)
            _cellMoved = True
            If _syncing OrElse _grid.Resetting OrElse _grid.CurrentCell Is Nothing Then Return
            Dim handle As Integer = HandleOf(_grid.CurrentCell.RowIndex)
            If handle = _focused Then Return
            _focused = handle
            Defer()
        End Sub

        ' Enter in the new-item row adds the typed row; the new-item row stays focused for the next one.
        ' Under Mono a cell editor's Enter comes here and not through ProcessKeyPreview: in an open combo
        ' list it takes the entry, elsewhere it ends the edit, and goes on only from a text editor.
        Private Sub OnEnterKey(sender As Object, e As CancelEventArgs)
            If _grid.IsCurrentCellInEditMode Then
                Dim combo As ComboBox = TryCast(_grid.EditingControl, ComboBox)
                e.Cancel = True
                If combo IsNot Nothing AndAlso combo.DroppedDown Then
                    combo.DroppedDown = False
                ElseIf _grid.EndEdit() AndAlso combo Is Nothing Then
                    e.Cancel = False
                End If
                If e.Cancel Then Return
            End If
            If _focused = GridControl.NewItemRowHandle AndAlso _newRow IsNot Nothing Then
                e.Cancel = True
                _grid.BeginInvoke(New MethodInvoker(AddressOf UpdateCurrentRow))
            End If
        End Sub

        ''' <summary>Commits the row that was left, after the grid has finished moving its current cell.</summary>
        Private Sub Defer()
            If _newRow Is Nothing AndAlso _editedRow Is Nothing Then Return
            If _grid.IsHandleCreated Then
                _grid.BeginInvoke(New MethodInvoker(AddressOf CommitLeftRow))
            Else
                CommitLeftRow()
            End If
        End Sub

        Private Function LeftRowPending() As Boolean
            Dim leftNew As Boolean = _newRow IsNot Nothing AndAlso (_focused <> GridControl.NewItemRowHandle OrElse Not _grid.ContainsFocus)
            Dim leftEdited As Boolean = _editedRow IsNot Nothing AndAlso (_focused <> _editedHandle OrElse Not _grid.ContainsFocus)
            Return leftNew OrElse leftEdited
        End Function

        Private Sub CommitLeftRow()
            If LeftRowPending() Then UpdateCurrentRow()
        End Sub

        ''' <summary>
        ''' Ends the cell edit and commits the row being changed: a new-item row is added to the table and
        ''' RowUpdated is raised with GridControl.NewItemRowHandle; a changed existing row raises RowUpdated
        ''' with its handle. Nothing happens when no row is changed.
        ''' </summary>
        Public Sub UpdateCurrentRow()
            If _grid IsNot Nothing AndAlso _grid.IsCurrentCellInEditMode Then _grid.EndEdit()
            If _newRow IsNot Nothing Then
                Dim row As DataRow = _newRow
                _newRow = Nothing
                row.Table.Rows.Add(row)
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(GridControl.NewItemRowHandle, ViewOf(row)))
            ElseIf _editedRow IsNot Nothing Then
                Dim row As DataRowView = _editedRow
                _editedRow = Nothing
                RaiseEvent RowUpdated(Me, New RowObjectEventArgs(_editedHandle, row))
            End If
        End Sub

        Private Function ViewOf(row As DataRow) As DataRowView
            For Each view As DataView In {_data, New DataView(row.Table)}
                For i As Integer = 0 To view.Count - 1
                    If view(i).Row Is row Then Return view(i)
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>Focuses the new-item row (committing the row that was being changed) and starts a new row in it.</summary>
        Public Sub AddNewRow()
            If _data Is Nothing Then Return
            FocusedRowHandle = GridControl.NewItemRowHandle
            If _newRow Is Nothing Then _newRow = _data.Table.NewRow()
        End Sub

        ''' <summary>The focused row; setting it commits the row that was being changed.</summary>
        Public Property FocusedRowHandle As Integer
            Get
                Return _focused
            End Get
            Set(value As Integer)
                If value = _focused Then Return
                _focused = value
                SyncRows()
                If _newRow IsNot Nothing AndAlso value <> GridControl.NewItemRowHandle OrElse _editedRow IsNot Nothing AndAlso value <> _editedHandle Then UpdateCurrentRow()
            End Set
        End Property

        ''' <summary>The DataRow of a handle: the pending new row for NewItemRowHandle, Nothing for no row.</summary>
        Public Function GetDataRow(rowHandle As Integer) As DataRow
            If rowHandle = GridControl.NewItemRowHandle Then Return _newRow
            If rowHandle < 0 OrElse rowHandle >= DataCount Then Return Nothing
            Return _data(rowHandle).Row
        End Function

        ''' <summary>The DataRowView of a data row, Nothing for other handles.</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= DataCount Then Return Nothing
            Return _data(rowHandle)
        End Function

        Friend Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Dim row As DataRow = GetDataRow(rowHandle)
            If row Is Nothing OrElse Not row.Table.Columns.Contains(column.FieldName) Then Return Nothing
            Return row(column.FieldName)
        End Function

        ''' <summary>Writes a value into the focused row (the new-item row too) and raises CellValueChanged.</summary>
        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            Dim column As GridColumn = Columns.FirstOrDefault(Function(c) c.FieldName = fieldName)
            SetRowCellValue(_focused, If(column, New GridColumn With {.FieldName = fieldName}), value)
        End Sub

        Private Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            If rowHandle = GridControl.NewItemRowHandle AndAlso _newRow Is Nothing AndAlso _data IsNot Nothing Then _newRow = _data.Table.NewRow()
            Dim row As DataRow = GetDataRow(rowHandle)
            If row Is Nothing OrElse Not row.Table.Columns.Contains(column.FieldName) Then Return
            row(column.FieldName) = If(value Is Nothing, DBNull.Value, value)
            If rowHandle >= 0 AndAlso _editedRow Is Nothing Then
                _editedRow = _data(rowHandle)
                _editedHandle = rowHandle
            End If
            If _grid IsNot Nothing AndAlso IndexOf(rowHandle) >= 0 AndAlso IndexOf(rowHandle) < _grid.RowCount Then _grid.InvalidateRow(IndexOf(rowHandle))
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        ''' <summary>Tells which row is at a point given in GridControl coordinates.</summary>
        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim hit = _grid.HitTest(pt.X - _grid.Left, pt.Y - _grid.Top)
            Return New GridHitInfo With {.HitPoint = pt, .RowHandle = If(hit.RowIndex >= 0, HandleOf(hit.RowIndex), GridControl.InvalidRowHandle)}
        End Function

        ' The grid may hand back a value that is already in the row (an editor closed unchanged).
        Private Sub OnCellValuePushed(sender As Object, e As DataGridViewCellValueEventArgs)
            Dim handle As Integer = HandleOf(e.RowIndex)
            Dim column As GridColumn = ColumnAt(e.ColumnIndex)
            If Not Object.Equals(GetRowCellValue(handle, column), If(e.Value, DBNull.Value)) Then SetRowCellValue(handle, column, e.Value)
        End Sub

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim column As GridColumn = ColumnAt(e.ColumnIndex)
            Dim look As New AppearanceObject
            If column.AppearanceCell.Options.UseBackColor Then look.BackColor = column.AppearanceCell.BackColor
            look.ForeColor = column.AppearanceCell.ForeColor
            Dim handle As Integer = HandleOf(e.RowIndex)
            RaiseEvent CustomDrawCell(Me, New RowCellCustomDrawEventArgs(handle, column, GetRowCellValue(handle, column), look))
            If Not look.BackColor.IsEmpty Then e.CellStyle.BackColor = look.BackColor
            If Not look.ForeColor.IsEmpty Then e.CellStyle.ForeColor = look.ForeColor
        End Sub

        Private Sub OnRowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs)
            Dim handle As Integer = HandleOf(e.RowIndex)
            Dim info As New IndicatorInfo With {.IsRowIndicator = True}
            RaiseEvent CustomDrawRowIndicator(Me, New RowIndicatorCustomDrawEventArgs(handle, info))
            Dim text As String = If(info.DisplayText <> "" OrElse handle <> GridControl.NewItemRowHandle, info.DisplayText, "*")
            If text <> "" Then
                TextRenderer.DrawText(e.Graphics, text, _grid.Font, New Rectangle(e.RowBounds.Left, e.RowBounds.Top, _grid.RowHeadersWidth, e.RowBounds.Height),
                    _grid.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        ' A click on a combo cell opens its list, in the new-item row at once, elsewhere once the cell is focused.
        Private Sub OnCellClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Not TypeOf _grid.Columns(e.ColumnIndex).CellTemplate Is ComboCell Then Return
            If _cellMoved AndAlso HandleOf(e.RowIndex) <> GridControl.NewItemRowHandle Then Return
            ' Mono has begun the edit already where the click was on the current cell.
            If (_grid.IsCurrentCellInEditMode OrElse _grid.BeginEdit(False)) AndAlso TypeOf _grid.EditingControl Is ComboBox Then _grid.BeginInvoke(New MethodInvoker(AddressOf DropDown))
        End Sub

        ' After the click is done, so that the list keeps the keyboard.
        Private Sub DropDown()
            Dim combo As ComboBox = TryCast(_grid.EditingControl, ComboBox)
            If combo Is Nothing OrElse Not _grid.IsCurrentCellInEditMode Then Return
            combo.Focus()
            combo.DroppedDown = combo.Items.Count > 0
        End Sub
    End Class

    ''' <summary>The grid's rows; Reset follows the moves of the current cell that the grid makes by itself.</summary>
    Friend Class GridSurface
        Inherits DataGridView
        Friend Resetting As Boolean
        Private _keyDone As Boolean
        Friend Event Reset As EventHandler
        Friend Event EnterKey As CancelEventHandler

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            Resetting = True
            MyBase.OnHandleCreated(e)
            Resetting = False
            RaiseEvent Reset(Me, e)
        End Sub

        ' In a cell editor (but not in an open combo list) Enter ends the edit, and in a text editor then
        ' goes on as Enter outside the editor does; Tab ends the edit and moves to the next cell; Escape
        ' takes the edit back.
        Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
            Const WM_KEYDOWN As Integer = &H100
            Dim key As Keys = CInt(m.WParam)
            If m.Msg <> WM_KEYDOWN OrElse Not IsCurrentCellInEditMode OrElse (key <> Keys.Enter AndAlso key <> Keys.Escape AndAlso key <> Keys.Tab) Then Return MyBase.ProcessKeyPreview(m)
            Dim combo As ComboBox = TryCast(EditingControl, ComboBox)
            If combo IsNot Nothing AndAlso combo.DroppedDown Then
                If key <> Keys.Tab Then Return MyBase.ProcessKeyPreview(m)
                combo.DroppedDown = False
            End If
            ' With the focus on the grid itself, the key that went to the editor comes to the grid's OnKeyDown too.
            _keyDone = Focused
            If key = Keys.Escape Then
                CancelEdit()
                If IsCurrentCellInEditMode Then EndEdit()
                InvalidateCell(CurrentCell)
            ElseIf EndEdit() AndAlso (combo Is Nothing OrElse key = Keys.Tab) Then
                ProcessDataGridViewKey(New KeyEventArgs(key Or ModifierKeys))
            End If
            Return True
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If _keyDone Then
                _keyDone = False
            Else
                MyBase.OnKeyDown(e)
            End If
        End Sub

        ' Enter outside a cell editor asks EnterKey first; Cancel means it was handled there.
        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyData = Keys.Enter Then
                Dim args As New CancelEventArgs
                RaiseEvent EnterKey(Me, args)
                If args.Cancel Then Return True
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            Resetting = True
            MyBase.OnBindingContextChanged(e)
            Resetting = False
            RaiseEvent Reset(Me, e)
        End Sub
    End Class

    ''' <summary>A text cell whose editor is a combo box offering its column's RepositoryItemComboBox items.</summary>
    Friend Class ComboCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property EditType As Type
            Get
                Return GetType(ComboEditor)
            End Get
        End Property

        ' The text box cell's own set-up is not called: it would put a text box in place of the combo box.
        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, style As DataGridViewCellStyle)
            Dim item As RepositoryItemComboBox = DirectCast(OwningColumn.Tag, GridColumn).ColumnEdit
            DirectCast(DataGridView.EditingControl, ComboEditor).Fill(item, CStr(initialFormattedValue))
        End Sub
    End Class

    Friend Class ComboEditor
        Inherits ComboBox
        Implements IDataGridViewEditingControl

        Private _filling As Boolean

        ''' <summary>Offers the items as they are now; the cell's own text is kept even if it is not one of them.</summary>
        Friend Sub Fill(item As RepositoryItemComboBox, text As String)
            _filling = True
            DropDownStyle = If(item.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            Items.Clear()
            For Each entry As Object In item.Items
                Items.Add(entry)
            Next
            If text <> "" AndAlso Not Items.Contains(text) Then Items.Add(text)
            If DropDownStyle = ComboBoxStyle.DropDownList Then SelectedItem = If(text = "", Nothing, text) Else Me.Text = text
            _filling = False
            EditingControlValueChanged = False
        End Sub

        ' Picking an entry (a click in the list, or the list closing on a new entry) commits it at once,
        ' so CellValueChanged follows the choice.
        Protected Overrides Sub OnSelectionChangeCommitted(e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            CommitPick()
        End Sub

        Protected Overrides Sub OnDropDownClosed(e As EventArgs)
            MyBase.OnDropDownClosed(e)
            CommitPick()
        End Sub

        Private Sub CommitPick()
            If _filling OrElse SelectedIndex < 0 OrElse EditingControlDataGridView Is Nothing OrElse Not EditingControlValueChanged Then Return
            _filling = True
            Text = Items(SelectedIndex).ToString()
            _filling = False
            EditingControlDataGridView.NotifyCurrentCellDirty(True)
            EditingControlDataGridView.CommitEdit(DataGridViewDataErrorContexts.Commit)
            EditingControlValueChanged = False
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _filling Then EditingControlValueChanged = True
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If _filling OrElse EditingControlDataGridView Is Nothing Then Return
            EditingControlValueChanged = True
            EditingControlDataGridView.NotifyCurrentCellDirty(True)
        End Sub

        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return Text
            End Get
            Set(value As Object)
                _filling = True
                Text = CStr(value)
                _filling = False
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.Default
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(style As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = style.Font
        End Sub

        Public Function EditingControlWantsInputKey(keyData As Keys, dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown
                    Return DroppedDown
                Case Keys.Left, Keys.Right, Keys.Home, Keys.End
                    Return DropDownStyle = ComboBoxStyle.DropDown
                Case Else
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        Public Function GetEditingControlFormattedValue(context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return Text
        End Function

        Public Sub PrepareEditingControlForEdit(selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            If selectAll AndAlso DropDownStyle = ComboBoxStyle.DropDown Then Me.SelectAll()
        End Sub
    End Class
End Namespace
