' Stand-in for FarPoint Spread, which no package registry serves: only the types and members that
' pelvoZo uses, as a working grid drawn by a Windows Forms DataGridView. The sheet holds the
' cells and columns; the grid shows them and holds the selection and the active row. Styles,
' skins, renderers and scroll bar settings are plain properties.
Imports System.ComponentModel
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win
    Public Enum RenderStyle
        Normal
        Stretch
        StretchAndScale
    End Enum
End Namespace

Namespace FarPoint.Win.Spread.Model
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionPolicy
        [Single]
        Range
        MultiRange
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum

    Public Class CellRange
        Public ReadOnly Row, Column, RowCount, ColumnCount As Integer

        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub
    End Class
End Namespace

Namespace FarPoint.Win.Spread.CellType
    Public Class ImageCellType
        Public Property Style As RenderStyle
        Public Property TransparencyColor As Color
        Public Property TransparencyTolerance As Integer
    End Class
End Namespace

Namespace FarPoint.Win.Spread
    Public Enum CellHorizontalAlignment
        General
    End Enum

    Public Enum CellVerticalAlignment
        General
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
    End Enum

    Public Enum OperationMode
        Normal
        ExtendedSelect
    End Enum

    Public Class SpreadSkin
    End Class

    Public NotInheritable Class DefaultSpreadSkins
        Public Shared ReadOnly Office2016White As New SpreadSkin
    End Class

    Public Class FlatFocusIndicatorRenderer
    End Class

    Public Class FlatScrollBarRenderer
        Public Property BackColor As Color
    End Class

    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
        End Sub
    End Class

    Public Class ScrollBarSettings
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As FlatScrollBarRenderer
        Public Property TabIndex As Integer
    End Class

    Public Class StyleInfo
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property NoteIndicatorColor As Color
        Public Property Parent As String
    End Class

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean

        Public Sub New(row As Integer, column As Integer, button As MouseButtons, columnHeader As Boolean)
            Me.Row = row
            Me.Column = column
            Me.Button = button
            Me.ColumnHeader = columnHeader
        End Sub
    End Class

    Public Class Cell
        Private ReadOnly Sheet As SheetView
        Private CellValue As Object

        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        Public Property Tag As Object

        Public Property Value As Object
            Get
                Return CellValue
            End Get
            Set(value As Object)
                CellValue = value
                Sheet.Owner?.Grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class Column
        Private ReadOnly Sheet As SheetView
        Private LabelValue As String
        Private WidthValue As Single = 60
        Private VisibleValue As Boolean = True
        Private CellTypeValue As Object

        Friend Sub New(sheet As SheetView, index As Integer)
            Me.Sheet = sheet
            Me.Index = index
        End Sub

        Public ReadOnly Property Index As Integer
        Public Property Tag As Object
        Public Property Locked As Boolean
        ''' <summary>
        ''' Locked and Resizable are stored only. The grid lets the user drag any column's width,
        ''' and a dragged width is not copied back into Width, whereas Spread's Column.Width follows
        ''' the user's resize.
        ''' </summary>
        Public Property Resizable As Boolean = True

        Public Property Label As String
            Get
                Return LabelValue
            End Get
            Set(value As String)
                LabelValue = value
                Sheet?.Changed()
            End Set
        End Property

        Public Property Width As Single
            Get
                Return WidthValue
            End Get
            Set(value As Single)
                WidthValue = value
                Sheet?.Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return VisibleValue
            End Get
            Set(value As Boolean)
                VisibleValue = value
                Sheet?.Changed()
            End Set
        End Property

        Public Property CellType As Object
            Get
                Return CellTypeValue
            End Get
            Set(value As Object)
                CellTypeValue = value
                Sheet?.Changed()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly Sheet As SheetView

        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return Sheet.ColumnList(index)
            End Get
        End Property

        ' The column whose Tag, else whose Label, is the name.
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return If(Sheet.ColumnList.FirstOrDefault(Function(c) name.Equals(c.Tag)),
                          Sheet.ColumnList.FirstOrDefault(Function(c) c.Label = name))
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function

        Public ReadOnly Property [Default] As New Column(Nothing, -1)
    End Class

    Public Class HeaderCell
        Private ReadOnly Column As Column

        Friend Sub New(column As Column)
            Me.Column = column
        End Sub

        ' A column header cell's value is its column's label.
        Public Property Value As Object
            Get
                Return Column.Label
            End Get
            Set(value As Object)
                Column.Label = value
            End Set
        End Property
    End Class

    Public Class HeaderCells
        Private ReadOnly Sheet As SheetView

        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        ''' <summary>
        ''' The row argument is ignored, and every header maps a column to that column's label. As a
        ''' result, writing through RowHeader, ColumnFooter or FilterBar renames the column in this
        ''' stub; in Spread each header area keeps cells of its own.
        ''' </summary>
        Public Function [Get](row As Integer, column As Integer) As HeaderCell
            Return New HeaderCell(Sheet.ColumnList(column))
        End Function
    End Class

    Public Class SheetHeader
        Public Sub New(sheet As SheetView)
            Cells = New HeaderCells(sheet)
            Columns = New ColumnCollection(sheet)
        End Sub

        Public ReadOnly Property Cells As HeaderCells
        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    Public Class CellCollection
        Private ReadOnly Sheet As SheetView

        Friend Sub New(sheet As SheetView)
            Me.Sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return Sheet.RowList(row)(column)
            End Get
        End Property
    End Class

    Public Class SheetView
        Implements ISupportInitialize
        Friend Owner As FpSpread
        Friend ReadOnly ColumnList As New List(Of Column)
        Friend ReadOnly RowList As New List(Of Cell())

        Public Sub New()
            Columns = New ColumnCollection(Me)
            Cells = New CellCollection(Me)
            ColumnHeader = New SheetHeader(Me)
            RowHeader = New SheetHeader(Me)
            ColumnFooter = New SheetHeader(Me)
            FilterBar = New SheetHeader(Me)
        End Sub

        Public ReadOnly Property Columns As ColumnCollection
        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property ColumnHeader As SheetHeader
        Public ReadOnly Property RowHeader As SheetHeader
        Public ReadOnly Property ColumnFooter As SheetHeader
        Public ReadOnly Property FilterBar As SheetHeader
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property FilterBarHeaderStyle As New StyleInfo
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public Property SheetName As String
        Public Property ReferenceStyle As ReferenceStyle
        Public Property OperationMode As OperationMode
        Public Property SelectionPolicy As SelectionPolicy
        Public Property SelectionUnit As SelectionUnit
        ''' <summary>
        ''' ActiveColumnIndex is stored only, so clicks in the grid never change it, while Spread's
        ''' ActiveColumnIndex follows the active cell. ActiveRowIndex, by contrast, reads the grid's
        ''' current cell.
        ''' </summary>
        Public Property ActiveColumnIndex As Integer

        ''' <summary>
        ''' This stub's Reset only empties the rows and columns and leaves the sheet's other
        ''' settings as they were, unlike Spread's Reset, which returns the whole sheet to its
        ''' defaults.
        ''' </summary>
        Public Sub Reset()
            ColumnCount = 0
            RowCount = 0
        End Sub

        Public Property ColumnCount As Integer
            Get
                Return ColumnList.Count
            End Get
            Set(value As Integer)
                While ColumnList.Count > value
                    ColumnList.RemoveAt(ColumnList.Count - 1)
                End While
                While ColumnList.Count < value
                    ColumnList.Add(New Column(Me, ColumnList.Count))
                End While
                For r = 0 To RowList.Count - 1
                    RowList(r) = NewRow(RowList(r))
                Next
                Changed()
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return RowList.Count
            End Get
            Set(value As Integer)
                While RowList.Count > value
                    RowList.RemoveAt(RowList.Count - 1)
                End While
                While RowList.Count < value
                    RowList.Add(NewRow({}))
                End While
                Changed()
            End Set
        End Property

        Private Function NewRow(old As Cell()) As Cell()
            Return Enumerable.Range(0, ColumnCount).Select(Function(c) If(c < old.Length, old(c), New Cell(Me))).ToArray()
        End Function

        ' Wipes the values of the block; Tags too unless dataOnly.
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            For r = row To row + rowCount - 1
                For c = column To column + columnCount - 1
                    Cells(r, c).Value = Nothing
                    If Not dataOnly Then Cells(r, c).Tag = Nothing
                Next
            Next
        End Sub

        Public Property ActiveRowIndex As Integer
            Get
                Return If(Owner?.Grid.CurrentCell Is Nothing, -1, Owner.Grid.CurrentCell.RowIndex)
            End Get
            Set(value As Integer)
                SetActiveCell(value, ActiveColumnIndex)
            End Set
        End Property

        ' Makes the row active and its only selection, scrolled into view.
        Public Sub SetActiveCell(row As Integer, column As Integer)
            If Owner Is Nothing Then Return
            Dim grid = Owner.Grid
            grid.ClearSelection()
            Dim shown = ColumnList.FindIndex(Function(c) c.Visible)
            If row < 0 OrElse row >= grid.RowCount OrElse shown < 0 Then
                grid.CurrentCell = Nothing
                Return
            End If
            If column >= 0 AndAlso column < ColumnCount AndAlso ColumnList(column).Visible Then shown = column
            grid.CurrentCell = grid(shown, row)
            grid.Rows(row).Selected = True
        End Sub

        ' The selected rows as ranges of adjacent rows, in ascending row order.
        Public Function GetSelections() As CellRange()
            Dim ranges As New List(Of CellRange)
            If Owner Is Nothing Then Return ranges.ToArray()
            Dim rows = Owner.Grid.SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Index).OrderBy(Function(r) r)
            For Each r In rows
                Dim last = ranges.LastOrDefault()
                If last IsNot Nothing AndAlso last.Row + last.RowCount = r Then
                    ranges(ranges.Count - 1) = New CellRange(last.Row, -1, last.RowCount + 1, -1)
                Else
                    ranges.Add(New CellRange(r, -1, 1, -1))
                End If
            Next
            Return ranges.ToArray()
        End Function

        Public ReadOnly Property SelectionCount As Integer
            Get
                Return GetSelections().Length
            End Get
        End Property

        Public Function GetSelection(index As Integer) As CellRange
            Return GetSelections()(index)
        End Function

        Friend Sub Changed()
            Owner?.ShowSheet()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

    Public Class SheetViewCollection
        Inherits List(Of SheetView)
        Private ReadOnly Owner As FpSpread

        Friend Sub New(owner As FpSpread)
            Me.Owner = owner
        End Sub

        Public Shadows Sub AddRange(sheets As SheetView())
            For Each sheet In sheets
                sheet.Owner = Owner
            Next
            MyBase.AddRange(sheets)
            Owner.ShowSheet()
        End Sub
    End Class

    ' Like Spread, a right button press on a cell leaves the selection as it is; the CellClick
    ' handler decides.
    Friend Class SpreadGrid
        Inherits DataGridView

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button <> MouseButtons.Right OrElse HitTest(e.X, e.Y).Type <> DataGridViewHitTestType.Cell Then MyBase.OnMouseDown(e)
        End Sub
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' The grid is always read-only and always selects whole rows, several at a time, whatever
        ''' the sheet's OperationMode, SelectionPolicy and SelectionUnit hold. Spread follows those
        ''' settings, and in its Normal mode cells can be edited.
        ''' </summary>
        Friend WithEvents Grid As New SpreadGrid With {
            .Dock = DockStyle.Fill, .VirtualMode = True, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False, .RowHeadersVisible = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = True,
            .BackgroundColor = Color.White}

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            Controls.Add(Grid)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property HorizontalScrollBar As New ScrollBarSettings
        Public ReadOnly Property VerticalScrollBar As New ScrollBarSettings
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property FocusRenderer As FlatFocusIndicatorRenderer
        Public Property Skin As SpreadSkin

        Public ReadOnly Property ActiveSheet As SheetView
            Get
                ' The active sheet is always the first one in this stub, unlike Spread, where it
                ' is the sheet at ActiveSheetIndex.
                Return Sheets.FirstOrDefault()
            End Get
        End Property

        ' Brings the grid's columns and row count in line with the active sheet and repaints it.
        Friend Sub ShowSheet()
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            For c = 0 To sheet.ColumnCount - 1
                Dim col = sheet.Columns(c)
                Dim isImage = TypeOf col.CellType Is CellType.ImageCellType
                If c >= Grid.Columns.Count OrElse (TypeOf Grid.Columns(c) Is DataGridViewImageColumn) <> isImage Then
                    Dim gc As DataGridViewColumn = If(isImage, New DataGridViewImageColumn(), New DataGridViewTextBoxColumn())
                    gc.SortMode = DataGridViewColumnSortMode.NotSortable
                    gc.DefaultCellStyle.NullValue = Nothing
                    If c < Grid.Columns.Count Then Grid.Columns.RemoveAt(c)
                    Grid.Columns.Insert(c, gc)
                End If
                Grid.Columns(c).HeaderText = col.Label
                Grid.Columns(c).Width = Math.Max(CInt(col.Width), 5)
                Grid.Columns(c).Visible = col.Visible
            Next
            While Grid.Columns.Count > sheet.ColumnCount
                Grid.Columns.RemoveAt(Grid.Columns.Count - 1)
            End While
            If Grid.Columns.Count > 0 AndAlso Grid.RowCount <> sheet.RowCount Then Grid.RowCount = sheet.RowCount
            Grid.Invalidate()
        End Sub

        Private Sub Grid_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles Grid.CellValueNeeded
            If e.RowIndex < ActiveSheet.RowCount Then e.Value = ActiveSheet.Cells(e.RowIndex, e.ColumnIndex).Value
        End Sub

        Private Sub Grid_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid.CellMouseClick
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then RaiseEvent CellClick(Me, New CellClickEventArgs(e.RowIndex, e.ColumnIndex, e.Button, False))
        End Sub

        ' A click on a column header comes as row 0 with ColumnHeader True.
        Private Sub Grid_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid.ColumnHeaderMouseClick
            RaiseEvent CellClick(Me, New CellClickEventArgs(0, e.ColumnIndex, e.Button, True))
        End Sub

        Private Sub Grid_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Grid.CellMouseDoubleClick
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(e.RowIndex, e.ColumnIndex, e.Button, False))
        End Sub

        Private Sub Grid_KeyDown(sender As Object, e As KeyEventArgs) Handles Grid.KeyDown
            OnKeyDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowSheet()
        End Sub
    End Class
End Namespace
