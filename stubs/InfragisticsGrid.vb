' A small stand-in for the Infragistics grid (UltraGrid and UltraDataSource), which is not
' available here. It holds only the members this project calls, and it is built on the Windows
' Forms DataGridView: the UltraDataSource keeps the data in a DataTable, and the UltraGrid shows
' that table in a DataGridView docked inside it. Appearance settings that matter for reading
' (cell colours, alignment, header captions, column widths) are applied; the other layout
' settings are only stored.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Linq
Imports System.Drawing
Imports System.Windows.Forms

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
    End Enum

    Public Enum GradientStyle
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum HeaderStyle
        [Default]
        Standard
        WindowsXPCommand
    End Enum

    Public Enum TextTrimming
        [Default]
        None
        EllipsisCharacter
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Solid
        Dotted
    End Enum

    ''' <summary>A set of colours and text settings. Color.Empty and Default mean "not set".</summary>
    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorDisabled As Color
        Public Property BackGradientAlignment As GradientAlignment
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        Public Property ForeColorDisabled As Color
        Public Property TextHAlign As HAlign
        Public Property TextTrimming As TextTrimming

        Public Property TextHAlignAsString As String
            Get
                Return TextHAlign.ToString()
            End Get
            Set(value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinGrid

    Public Enum Activation
        AllowEdit
        NoEdit
        Disabled
    End Enum

    Public Enum AllowAddNew
        [Default]
        No
    End Enum

    Public Enum AllowColMoving
        [Default]
        NotAllowed
    End Enum

    Public Enum AllowColSwapping
        [Default]
        NotAllowed
    End Enum

    Public Enum CellClickAction
        [Default]
        CellSelect
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        [Default]
        [Select]
        SortMulti
    End Enum

    Public Enum PerformAutoSizeType
        None
        VisibleRows
    End Enum

    Public Enum ScrollBounds
        [Default]
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum SelectType
        [Default]
        None
        [Single]
    End Enum

    Public Enum UltraGridAction
        EnterEditMode
        ExitEditMode
    End Enum

    Public Enum ViewStyleBand
        [Default]
        OutlookGroupBy
    End Enum

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs
        Public ReadOnly Property Layout As UltraGridLayout
        Public Sub New(layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
    End Class

    Public Class DoubleClickCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Cell As UltraGridCell
        Public Sub New(cell As UltraGridCell)
            Me.Cell = cell
        End Sub
    End Class

    ''' <summary>The grid's display settings: what the designers and InitializeLayout handlers set.</summary>
    Public Class UltraGridLayout
        Public Property Appearance As New Infragistics.Win.Appearance
        Public Property BorderStyle As Infragistics.Win.UIElementBorderStyle
        Public Property CaptionVisible As Infragistics.Win.DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand
        Public ReadOnly Property GroupByBox As New UltraGridGroupByBox
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property Bands As UltraGridBandsCollection

        Friend Sub New(grid As UltraGrid)
            Bands = New UltraGridBandsCollection(New UltraGridBand(grid))
        End Sub
    End Class

    Public Class UltraGridGroupByBox
        Public Property Appearance As New Infragistics.Win.Appearance
        Public Property BandLabelAppearance As New Infragistics.Win.Appearance
        Public Property BorderStyle As Infragistics.Win.UIElementBorderStyle
        Public Property Hidden As Boolean
        Public Property PromptAppearance As New Infragistics.Win.Appearance
    End Class

    Public Class UltraGridOverride
        Public Property ActiveCellAppearance As New Infragistics.Win.Appearance
        Public Property ActiveRowAppearance As New Infragistics.Win.Appearance
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSwapping As AllowColSwapping
        ''' <summary>False makes every cell read-only.</summary>
        Public Property AllowUpdate As Infragistics.Win.DefaultableBoolean
        Public Property BorderStyleCell As Infragistics.Win.UIElementBorderStyle
        Public Property BorderStyleRow As Infragistics.Win.UIElementBorderStyle
        Public Property CardAreaAppearance As New Infragistics.Win.Appearance
        Public Property CellAppearance As New Infragistics.Win.Appearance
        ''' <summary>EditAndSelectText starts editing an editable cell when it is clicked.</summary>
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property GroupByRowAppearance As New Infragistics.Win.Appearance
        Public Property HeaderAppearance As New Infragistics.Win.Appearance
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As Infragistics.Win.HeaderStyle
        Public Property RowAppearance As New Infragistics.Win.Appearance
        ''' <summary>False hides the row headers.</summary>
        Public Property RowSelectors As Infragistics.Win.DefaultableBoolean
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
        Public Property SelectTypeRow As SelectType
        Public Property SelectedRowAppearance As New Infragistics.Win.Appearance
        Public Property TemplateAddRowAppearance As New Infragistics.Win.Appearance
    End Class

    Public Class UltraGridBandsCollection
        Private ReadOnly _band As UltraGridBand
        Friend Sub New(band As UltraGridBand)
            _band = band
        End Sub
        ''' <summary>There is only one band, Bands(0).</summary>
        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                ' Only index 0 exists, and any other index throws, because this stub always holds
                ' exactly one band, while the Infragistics bands collection holds one band for
                ' each level of hierarchical data.
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return _band
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return 1
            End Get
        End Property
    End Class

    Public Class UltraGridBand
        Public ReadOnly Property Columns As UltraGridColumnsCollection
        Friend Sub New(grid As UltraGrid)
            Columns = New UltraGridColumnsCollection(grid)
        End Sub
    End Class

    ''' <summary>The grid's columns, built from the data source's columns.</summary>
    Public Class UltraGridColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Private ReadOnly _grid As UltraGrid
        Friend ReadOnly List As New List(Of UltraGridColumn)

        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                _grid.EnsureBuilt()
                Return List(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                _grid.EnsureBuilt()
                Dim c = Find(key)
                If c Is Nothing Then Throw New ArgumentException("No grid column has the key '" & key & "'.", NameOf(key))
                Return c
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                _grid.EnsureBuilt()
                Return List.Count
            End Get
        End Property

        Friend Function Find(key As String) As UltraGridColumn
            Dim c = List.Find(Function(x) x.Key = key)
            If c Is Nothing Then c = List.Find(Function(x) String.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase))
            Return c
        End Function

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            _grid.EnsureBuilt()
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridColumnHeader
        Private ReadOnly _column As UltraGridColumn
        Friend Sub New(column As UltraGridColumn)
            _column = column
        End Sub
        Public Property Caption As String
            Get
                Return _column.View.HeaderText
            End Get
            Set(value As String)
                _column.View.HeaderText = value
            End Set
        End Property
    End Class

    Public Class UltraGridColumn
        Private ReadOnly _grid As UltraGrid
        Private _activation As Activation = Activation.AllowEdit
        Friend ReadOnly View As DataGridViewColumn

        Friend Sub New(grid As UltraGrid, key As String, index As Integer, view As DataGridViewColumn)
            _grid = grid
            Me.Key = key
            Me.Index = index
            Me.View = view
            Header = New UltraGridColumnHeader(Me)
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Header As UltraGridColumnHeader
        ''' <summary>BackColor and ForeColor for enabled cells, the Disabled colours for Activation.Disabled.</summary>
        Public ReadOnly Property CellAppearance As New Infragistics.Win.Appearance

        ''' <summary>AllowEdit: editable. NoEdit: read-only. Disabled: read-only and greyed.</summary>
        Public Property CellActivation As Activation
            Get
                Return _activation
            End Get
            Set(value As Activation)
                _activation = value
                _grid.InvalidateView()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return View.Width
            End Get
            Set(value As Integer)
                View.Width = Math.Max(value, View.MinimumWidth)
            End Set
        End Property

        ''' <summary>The width that fits the header caption (when includeHeader) and the cell texts.</summary>
        Public Function CalculateAutoResizeWidth(autoSizeType As PerformAutoSizeType, includeHeader As Boolean) As Integer
            ' The autoSizeType argument is ignored: every row of the data source is measured,
            ' whereas in Infragistics the PerformAutoSizeType picks which rows are measured
            ' (VisibleRows measures only the rows on screen).
            Return _grid.MeasureColumn(Me, includeHeader)
        End Function
    End Class

    Public Class UltraGridRowsCollection
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid)
            _grid = grid
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException(NameOf(index), "The grid has " & Count & " rows.")
                Return New UltraGridRow(_grid, index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                _grid.EnsureBuilt()
                Return _grid.RowCount
            End Get
        End Property
    End Class

    Public Class UltraGridRow
        Private ReadOnly _grid As UltraGrid
        Friend Sub New(grid As UltraGrid, index As Integer)
            _grid = grid
            Me.Index = index
            Cells = New UltraGridCellsCollection(Me)
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Cells As UltraGridCellsCollection
        Friend ReadOnly Property Grid As UltraGrid
            Get
                Return _grid
            End Get
        End Property
    End Class

    Public Class UltraGridCellsCollection
        Private ReadOnly _row As UltraGridRow
        Friend Sub New(row As UltraGridRow)
            _row = row
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As UltraGridCell
            Get
                Return New UltraGridCell(_row, _row.Grid.DisplayLayout.Bands(0).Columns(index))
            End Get
        End Property
        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(_row, _row.Grid.DisplayLayout.Bands(0).Columns(key))
            End Get
        End Property
    End Class

    ''' <summary>One cell: a row and a column of the grid. Value reads and writes the data source.</summary>
    Public Class UltraGridCell
        Friend Sub New(row As UltraGridRow, column As UltraGridColumn)
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn

        ''' <summary>The stored value; Nothing when the cell was never set.</summary>
        Public Property Value As Object
            Get
                Return Row.Grid.GetValue(Row.Index, Column.Index)
            End Get
            Set(value As Object)
                Row.Grid.SetValue(Row.Index, Column.Index, value)
            End Set
        End Property

        Public ReadOnly Property IsInEditMode As Boolean
            Get
                Return Row.Grid.EditorOf(Me) IsNot Nothing
            End Get
        End Property

        ''' <summary>Selects the whole text of the cell's editor (in edit mode only).</summary>
        Public Sub SelectAll()
            Dim box = Row.Grid.EditorOf(Me)
            If box IsNot Nothing Then box.SelectAll()
        End Sub

        ''' <summary>The caret position in the cell's editor (in edit mode only).</summary>
        Public Property SelStart As Integer
            Get
                Dim box = Row.Grid.EditorOf(Me)
                Return If(box Is Nothing, 0, box.SelectionStart)
            End Get
            Set(value As Integer)
                Dim box = Row.Grid.EditorOf(Me)
                If box IsNot Nothing Then
                    box.SelectionStart = value
                    box.SelectionLength = 0
                End If
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The grid. It shows the rows and columns of its DataSource (an UltraDataSource) in an inner
    ''' DataGridView, lets the user edit cells whose column is Activation.AllowEdit, writes edits
    ''' back into the data source, and raises the grid events the project handles. Key presses in
    ''' the inner grid or its cell editor are raised as this control's KeyDown; a handler that sets
    ''' Handled, or that enters or leaves edit mode, consumes the key.
    ''' </summary>
    Public Class UltraGrid
        Inherits UserControl
        Implements ISupportInitialize

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event DoubleClickCell As EventHandler(Of DoubleClickCellEventArgs)
        Public Event BeforeExitEditMode As EventHandler
        Public Event AfterExitEditMode As EventHandler

        Private ReadOnly _view As GridView
        Private _source As Infragistics.Win.UltraWinDataSource.UltraDataSource
        Private _dirty As Boolean          ' the view no longer matches the data source
        Private _newColumns As Boolean     ' rebuild the columns even if the keys match
        Private _syncing As Boolean
        Private _syncPosted As Boolean
        Private _performingExit As Boolean
        Private _exitedCell As UltraGridCell  ' ActiveCell while After/BeforeExitEditMode run late

        Public Sub New()
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New UltraGridRowsCollection(Me)
            _view = New GridView(Me) With {
                .Dock = DockStyle.Fill,
                .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False,
                .AllowUserToOrderColumns = False,
                .AllowUserToResizeRows = False,
                .MultiSelect = False,
                .SelectionMode = DataGridViewSelectionMode.CellSelect,
                .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2,
                .BorderStyle = BorderStyle.FixedSingle,
                .RowHeadersVisible = False}
            AddHandler _view.CellFormatting, AddressOf View_CellFormatting
            AddHandler _view.CellBeginEdit, AddressOf View_CellBeginEdit
            AddHandler _view.CellEndEdit, AddressOf View_CellEndEdit
            AddHandler _view.CellMouseClick, AddressOf View_CellMouseClick
            AddHandler _view.CellDoubleClick, AddressOf View_CellDoubleClick
            AddHandler _view.DataError, AddressOf View_DataError
            Controls.Add(_view)
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Rows As UltraGridRowsCollection

        ''' <summary>An UltraDataSource. Setting it rebuilds the columns and raises InitializeLayout.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                ' Anything other than an UltraDataSource throws NotSupportedException here, while
                ' the Infragistics grid also binds to other sources such as a DataTable, a DataSet
                ' or a list.
                If value IsNot Nothing AndAlso Not TypeOf value Is Infragistics.Win.UltraWinDataSource.UltraDataSource Then
                    Throw New NotSupportedException("This grid only binds to an UltraDataSource.")
                End If
                If _source IsNot Nothing Then RemoveHandler _source.Changed, AddressOf Source_Changed
                _source = CType(value, Infragistics.Win.UltraWinDataSource.UltraDataSource)
                If _source IsNot Nothing Then AddHandler _source.Changed, AddressOf Source_Changed
                _dirty = True
                _newColumns = True
                EnsureBuilt()
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
                ApplyLayout()
            End Set
        End Property

        ''' <summary>The current cell of the inner grid, or Nothing.</summary>
        Public Property ActiveCell As UltraGridCell
            Get
                If _exitedCell IsNot Nothing Then Return _exitedCell
                EnsureBuilt()
                Dim c = _view.CurrentCell
                If c Is Nothing OrElse c.RowIndex < 0 OrElse c.ColumnIndex < 0 Then Return Nothing
                Return Rows(c.RowIndex).Cells(c.ColumnIndex)
            End Get
            Set(value As UltraGridCell)
                EnsureBuilt()
                If value Is Nothing Then
                    _view.CurrentCell = Nothing
                Else
                    _view.CurrentCell = _view.Rows(value.Row.Index).Cells(value.Column.Index)
                End If
            End Set
        End Property

        ''' <summary>EnterEditMode edits the active cell if its column allows it; ExitEditMode commits the edit.</summary>
        Public Function PerformAction(action As UltraGridAction) As Boolean
            EnsureBuilt()
            Select Case action
                Case UltraGridAction.EnterEditMode
                    If _view.CurrentCell Is Nothing Then Return False
                    If _view.IsCurrentCellInEditMode Then Return True
                    If Not _view.ContainsFocus Then _view.Focus()
                    Return _view.BeginEdit(True)
                Case UltraGridAction.ExitEditMode
                    If Not _view.IsCurrentCellInEditMode Then Return False
                    RaiseEvent BeforeExitEditMode(Me, EventArgs.Empty)
                    _performingExit = True
                    Dim done As Boolean
                    Dim hadFocus = _view.ContainsFocus
                    Try
                        done = _view.EndEdit()
                    Finally
                        _performingExit = False
                    End Try
                    If hadFocus AndAlso Not _view.Focused Then _view.Focus()
                    RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
                    Return done
            End Select
            Return False
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- data ----

        Friend ReadOnly Property RowCount As Integer
            Get
                Return _view.RowCount
            End Get
        End Property

        Friend Function GetValue(row As Integer, column As Integer) As Object
            Dim v = _source.Table.Rows(row)(column)
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Function

        Friend Sub SetValue(row As Integer, column As Integer, value As Object)
            _source.Table.Rows(row)(column) = If(value, DBNull.Value)
            If Not _dirty Then _view.Rows(row).Cells(column).Value = GetValue(row, column)
        End Sub

        Private Sub Source_Changed(sender As Object, e As EventArgs)
            _dirty = True
            If IsHandleCreated AndAlso Not _syncPosted Then
                _syncPosted = True
                BeginInvoke(New MethodInvoker(Sub()
                                                  _syncPosted = False
                                                  EnsureBuilt()
                                              End Sub))
            End If
        End Sub

        ''' <summary>Brings the inner grid up to date with the data source, keeping the current cell position.</summary>
        Friend Sub EnsureBuilt()
            If Not _dirty OrElse _syncing Then Return
            _syncing = True
            Try
                _dirty = False
                Dim table = If(_source Is Nothing, Nothing, _source.Table)
                Dim cur = _view.CurrentCell
                Dim curRow = If(cur Is Nothing, -1, cur.RowIndex)
                Dim curCol = If(cur Is Nothing, -1, cur.ColumnIndex)
                Dim hadFocus = _view.ContainsFocus
                ' A rebuild ends any edit without keeping it, as a reset data source does.
                If _view.IsCurrentCellInEditMode Then _view.CancelEdit() : _view.EndEdit()

                Dim columns = DisplayLayout.Bands(0).Columns.List
                Dim keys As New List(Of String)
                If table IsNot Nothing Then
                    For Each dc As DataColumn In table.Columns
                        keys.Add(dc.ColumnName)
                    Next
                End If
                If _newColumns OrElse Not keys.SequenceEqual(columns.Select(Function(c) c.Key)) Then
                    _view.Rows.Clear()
                    _view.Columns.Clear()
                    columns.Clear()
                    For Each key In keys
                        Dim vc As New DataGridViewTextBoxColumn With {
                            .Name = key, .HeaderText = key,
                            .SortMode = DataGridViewColumnSortMode.NotSortable,
                            .ValueType = table.Columns(key).DataType}
                        _view.Columns.Add(vc)
                        columns.Add(New UltraGridColumn(Me, key, columns.Count, vc))
                    Next
                End If
                _newColumns = False

                _view.RowCount = If(keys.Count = 0, 0, table.Rows.Count)
                For r = 0 To _view.RowCount - 1
                    For c = 0 To keys.Count - 1
                        _view.Rows(r).Cells(c).Value = GetValue(r, c)
                    Next
                Next
                If curRow >= 0 AndAlso curRow < _view.RowCount AndAlso curCol >= 0 AndAlso curCol < keys.Count Then
                    _view.CurrentCell = _view.Rows(curRow).Cells(curCol)
                End If
                If hadFocus AndAlso Not _view.Focused Then _view.Focus()
                ApplyLayout()
            Finally
                _syncing = False
            End Try
        End Sub

        ' ---- display ----

        Private Function CanEdit(column As Integer) As Boolean
            Dim col = DisplayLayout.Bands(0).Columns.List(column)
            Return Enabled AndAlso col.CellActivation = Activation.AllowEdit AndAlso
                DisplayLayout.Override.AllowUpdate <> Infragistics.Win.DefaultableBoolean.False
        End Function

        Friend Sub InvalidateView()
            _view.Invalidate()
        End Sub

        Private Shared Function FirstSet(ParamArray colors As Color()) As Color
            For Each c In colors
                If Not c.IsEmpty Then Return c
            Next
            Return Color.Empty
        End Function

        Private Shared Function ToAlignment(a As Infragistics.Win.HAlign) As DataGridViewContentAlignment
            Select Case a
                Case Infragistics.Win.HAlign.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case Infragistics.Win.HAlign.Right : Return DataGridViewContentAlignment.MiddleRight
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function

        ''' <summary>Grid-wide settings: background, row headers, header alignment, grid lines.</summary>
        Private Sub ApplyLayout()
            Dim layout = DisplayLayout, ovr = layout.Override
            _view.BackgroundColor = FirstSet(layout.Appearance.BackColor, SystemColors.Window)
            _view.RowHeadersVisible = ovr.RowSelectors <> Infragistics.Win.DefaultableBoolean.False
            _view.ColumnHeadersDefaultCellStyle.Alignment = ToAlignment(ovr.HeaderAppearance.TextHAlign)
            Dim grid = FirstSet(ovr.CellAppearance.BorderColor, ovr.RowAppearance.BorderColor)
            If Not grid.IsEmpty Then _view.GridColor = grid
            _view.Invalidate()
        End Sub

        ''' <summary>Per-cell colours and alignment, from the column, the override and the layout.</summary>
        Private Sub View_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim columns = DisplayLayout.Bands(0).Columns.List
            If e.ColumnIndex < 0 OrElse e.ColumnIndex >= columns.Count OrElse e.RowIndex < 0 Then Return
            Dim col = columns(e.ColumnIndex), ovr = DisplayLayout.Override, lay = DisplayLayout.Appearance
            Dim back, fore As Color
            If col.CellActivation = Activation.Disabled OrElse Not Enabled Then
                back = FirstSet(col.CellAppearance.BackColorDisabled, ovr.CellAppearance.BackColorDisabled, SystemColors.Control)
                fore = FirstSet(col.CellAppearance.ForeColorDisabled, ovr.CellAppearance.ForeColorDisabled, SystemColors.GrayText)
                e.CellStyle.SelectionBackColor = back
                e.CellStyle.SelectionForeColor = fore
            Else
                back = FirstSet(col.CellAppearance.BackColor, ovr.CellAppearance.BackColor, ovr.RowAppearance.BackColor, lay.BackColor, SystemColors.Window)
                fore = FirstSet(col.CellAppearance.ForeColor, ovr.CellAppearance.ForeColor, ovr.RowAppearance.ForeColor, lay.ForeColor, SystemColors.WindowText)
            End If
            e.CellStyle.BackColor = back
            e.CellStyle.ForeColor = fore
            Dim align = col.CellAppearance.TextHAlign
            If align = Infragistics.Win.HAlign.Default Then align = ovr.CellAppearance.TextHAlign
            If align = Infragistics.Win.HAlign.Default Then align = lay.TextHAlign
            e.CellStyle.Alignment = ToAlignment(align)
        End Sub

        Friend Function MeasureColumn(column As UltraGridColumn, includeHeader As Boolean) As Integer
            EnsureBuilt()
            Dim width = 0
            If includeHeader Then
                Dim headerFont = If(_view.ColumnHeadersDefaultCellStyle.Font, _view.Font)
                width = TextRenderer.MeasureText(column.Header.Caption, headerFont).Width + 12
            End If
            For r = 0 To RowCount - 1
                Dim v = GetValue(r, column.Index)
                If v IsNot Nothing Then width = Math.Max(width, TextRenderer.MeasureText(v.ToString(), _view.Font).Width + 8)
            Next
            Return Math.Max(width, 20)
        End Function

        ' ---- editing and events ----

        ''' <summary>The text box editing this cell, or Nothing when the cell is not in edit mode.</summary>
        Friend Function EditorOf(cell As UltraGridCell) As TextBoxBase
            Dim c = _view.CurrentCell
            If c Is Nothing OrElse Not _view.IsCurrentCellInEditMode Then Return Nothing
            If c.RowIndex <> cell.Row.Index OrElse c.ColumnIndex <> cell.Column.Index Then Return Nothing
            Return TryCast(_view.EditingControl, TextBoxBase)
        End Function

        Private Sub View_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            If Not _syncing AndAlso Not CanEdit(e.ColumnIndex) Then e.Cancel = True
        End Sub

        ''' <summary>
        ''' Stores the edited value. When the inner grid ended the edit itself (a click elsewhere,
        ''' Enter, Tab), the exit events are raised once it has finished, with ActiveCell still
        ''' giving the edited cell, so handlers may rebuild the data source safely.
        ''' </summary>
        Private Sub View_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
            If _syncing OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim v = _view.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Try
                _source.Table.Rows(e.RowIndex)(e.ColumnIndex) = If(v, DBNull.Value)
            Catch ex As ArgumentException
                _view.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = GetValue(e.RowIndex, e.ColumnIndex)
            End Try
            If _performingExit OrElse Not IsHandleCreated Then Return
            Dim cell = Rows(e.RowIndex).Cells(e.ColumnIndex)
            BeginInvoke(New MethodInvoker(Sub()
                                              If IsDisposed Then Return
                                              Dim saved = _exitedCell
                                              _exitedCell = cell
                                              Try
                                                  RaiseEvent BeforeExitEditMode(Me, EventArgs.Empty)
                                                  RaiseEvent AfterExitEditMode(Me, EventArgs.Empty)
                                              Finally
                                                  _exitedCell = saved
                                              End Try
                                          End Sub))
        End Sub

        Private Sub View_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            If DisplayLayout.Override.CellClickAction = CellClickAction.EditAndSelectText AndAlso
               Not _view.IsCurrentCellInEditMode AndAlso CanEdit(e.ColumnIndex) Then
                _view.BeginEdit(True)
            End If
        End Sub

        Private Sub View_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            RaiseEvent DoubleClickCell(Me, New DoubleClickCellEventArgs(Rows(e.RowIndex).Cells(e.ColumnIndex)))
        End Sub

        Private Sub View_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        ''' <summary>Raises KeyDown for a key pressed in the inner grid; True when the key is consumed.</summary>
        Private Function KeyFromView(keyData As Keys) As Boolean
            Dim wasEditing = _view.IsCurrentCellInEditMode
            Dim e As New KeyEventArgs(keyData)
            OnKeyDown(e)
            Return e.Handled OrElse e.SuppressKeyPress OrElse wasEditing <> _view.IsCurrentCellInEditMode
        End Function

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            _view.Focus()
        End Sub

        Protected Overrides Sub OnTabStopChanged(e As EventArgs)
            MyBase.OnTabStopChanged(e)
            _view.TabStop = TabStop
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            _view.Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            EnsureBuilt()
        End Sub

        ''' <summary>The inner DataGridView; it passes every key down to the owner's KeyDown first.</summary>
        Private Class GridView
            Inherits DataGridView
            Private ReadOnly _owner As UltraGrid
            Public Sub New(owner As UltraGrid)
                _owner = owner
            End Sub
            Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
                If _owner.KeyFromView(keyData) Then Return True
                Return MyBase.ProcessCmdKey(msg, keyData)
            End Function
        End Class
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinDataSource

    ''' <summary>Holds rows of typed columns (a DataTable) for an UltraGrid to show and edit.</summary>
    Public Class UltraDataSource
        Inherits Component
        Implements ISupportInitialize

        Friend ReadOnly Table As New DataTable With {.CaseSensitive = True}
        ''' <summary>Raised when the columns or the row count change.</summary>
        Friend Event Changed As EventHandler

        Public Sub New()
            Band = New UltraDataBand(Me)
            Rows = New UltraDataRowsCollection(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Band As UltraDataBand
        Public ReadOnly Property Rows As UltraDataRowsCollection

        ''' <summary>Removes all columns and rows.</summary>
        Public Sub Reset()
            Table.Rows.Clear()
            Table.Columns.Clear()
            OnChanged()
        End Sub

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraDataBand
        Public ReadOnly Property Columns As UltraDataColumnsCollection
        Friend Sub New(source As UltraDataSource)
            Columns = New UltraDataColumnsCollection(source)
        End Sub
    End Class

    Public Class UltraDataColumn
        Public ReadOnly Property Key As String
        Public ReadOnly Property DataType As Type
        Friend Sub New(key As String, dataType As Type)
            Me.Key = key
            Me.DataType = dataType
        End Sub
    End Class

    Public Class UltraDataColumnsCollection
        Private ReadOnly _source As UltraDataSource
        Friend Sub New(source As UltraDataSource)
            _source = source
        End Sub
        Public Function Add(key As String, dataType As Type) As UltraDataColumn
            _source.Table.Columns.Add(key, dataType)
            _source.OnChanged()
            Return New UltraDataColumn(key, dataType)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _source.Table.Columns.Count
            End Get
        End Property
    End Class

    Public Class UltraDataRowsCollection
        Private ReadOnly _source As UltraDataSource
        Friend Sub New(source As UltraDataSource)
            _source = source
        End Sub
        ''' <summary>Adds empty rows or removes rows from the end until there are n.</summary>
        Public Sub SetCount(n As Integer)
            Dim t = _source.Table
            While t.Rows.Count > n
                t.Rows.RemoveAt(t.Rows.Count - 1)
            End While
            While t.Rows.Count < n
                t.Rows.Add(t.NewRow())
            End While
            _source.OnChanged()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _source.Table.Rows.Count
            End Get
        End Property
    End Class

End Namespace
