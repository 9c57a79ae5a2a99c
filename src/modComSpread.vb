Imports FarPoint.Win.Spread

Namespace Global.pelnodexModComSpread
    ''' <summary>
    ''' Helpers for the program's Spread grids.
    ''' </summary>
    Public Module modComSpread
        Private SortColumn As Integer = -1
        Private SortAscending As Boolean

        ''' <summary>
        ''' Sorts the rows by the clicked column, each row's values and Tags together; the next click
        ''' on the same column reverses the order.
        ''' </summary>
        Public Sub SpreadSort(Spread As FpSpread, e As CellClickEventArgs)
            Dim sv As SheetView = Spread.ActiveSheet
            SortAscending = Not (SortColumn = e.Column AndAlso SortAscending)
            SortColumn = e.Column

            Dim rows = Enumerable.Range(0, sv.RowCount).Select(Function(r) Enumerable.Range(0, sv.ColumnCount).Select(Function(c) sv.Cells(r, c)).Select(Function(cell) New Object() {cell.Value, cell.Tag}).ToArray()).ToList()
            Dim SortKey As Func(Of Object()(), String) = Function(row) row(e.Column)(0) & ""
            rows = If(SortAscending, rows.OrderBy(SortKey, StringComparer.Ordinal), rows.OrderByDescending(SortKey, StringComparer.Ordinal)).ToList()

            For r = 0 To rows.Count - 1
                For c = 0 To sv.ColumnCount - 1
                    sv.Cells(r, c).Value = rows(r)(c)(0)
                    sv.Cells(r, c).Tag = rows(r)(c)(1)
                Next
            Next
        End Sub

        ''' <summary>
        ''' Makes the first row whose cell in the column holds the text the active, selected row, in
        ''' view; with no match nothing changes. ExactMatch compares whole cells, MatchCase the case.
        ''' </summary>
        Public Sub SpreadSeek(Spread As FpSpread, Column As Integer, SeekText As String, ExactMatch As Boolean, MatchCase As Boolean)
            Dim sv As SheetView = Spread.ActiveSheet
            Dim Compare As StringComparison = If(MatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)

            For r = 0 To sv.RowCount - 1
                Dim CellText As String = sv.Cells(r, Column).Value & ""
                If If(ExactMatch, String.Equals(CellText, SeekText, Compare), CellText.IndexOf(SeekText, Compare) >= 0) Then
                    sv.SetActiveCell(r, Column)
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>
        ''' Puts the control over the column's header cell, moved by X and Y, as wide as the column
        ''' and in front of the grid.
        ''' </summary>
        Public Sub SprHeader_Ctrl(Spread As FpSpread, Column As Integer, Ctrl As Control, X As Integer, Y As Integer)
            Dim sv As SheetView = Spread.ActiveSheet
            Dim Left As Single = 0

            For c = 0 To Column - 1
                If sv.Columns(c).Visible Then Left += sv.Columns(c).Width
            Next

            Ctrl.Location = New Point(Spread.Left + CInt(Left) + X, Spread.Top + Y)
            Ctrl.Width = CInt(sv.Columns(Column).Width)
            Ctrl.BringToFront()
        End Sub

        ''' <summary>
        ''' Gives every spread on the form, at any depth, the default cursor.
        ''' </summary>
        Public Sub SpreadSetCursor(Frm As Control)
            For Each ctl As Control In Frm.Controls
                If TypeOf ctl Is FpSpread Then ctl.Cursor = Cursors.Default
                SpreadSetCursor(ctl)
            Next
        End Sub
    End Module
End Namespace
