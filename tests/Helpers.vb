Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports Xunit

''' <summary>
''' Each test gets the database as the start connects it, a user of its own, and no window left
''' open after it.
''' </summary>
Public MustInherit Class MemoTest
    Implements IDisposable
    Protected User As String = "t" & Guid.NewGuid().ToString("N").Substring(0, 12)

    Public Sub New()
        If myCon Is Nothing Then
            myCon = New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("pelvoZo").ConnectionString)
            myCon.Open()
            WSREC.DBDir = myCon.Database
        End If
        COMNAME = Environment.MachineName
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    Protected Shared Function Query(sql As String, ParamArray values() As Object) As DataTable
        Dim cmd As New MySqlCommand(sql, myCon)
        For i = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        Return dt
    End Function

    Protected Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt = Query(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    Protected Shared Function MemoField(auto As Integer, column As String) As Object
        Return Scalar("SELECT " & column & " FROM memo WHERE me_auto = @p0", auto)
    End Function

    ''' <summary>The memo windows open now. Mono leaves a form closed during its Load in OpenForms,
    ''' disposed.</summary>
    Protected Shared Function OpenMemos() As List(Of frmMemo)
        Return Application.OpenForms.OfType(Of frmMemo)().Where(Function(m) Not m.IsDisposed).ToList()
    End Function

    Protected Shared Function OpenAutos() As Integer()
        Return OpenMemos().Select(Function(m) m.FrmInfo.MemoAuto).OrderBy(Function(a) a).ToArray()
    End Function

    ''' <summary>A memo made and saved through a memo window, then put in the given state.</summary>
    Protected Function MakeMemo(title As String, Optional state As String = "0", Optional stamp As String = Nothing) As Integer
        NewMemoCreate(User)
        Dim memo = OpenMemos().Last()
        memo.lblTitle.Text = title
        memo.txt_Memo.Text = title & " text"
        Deactivate(memo)
        memo.Close()
        Query("UPDATE memo SET me_dc = @p0, me_update = IFNULL(@p1, me_update) WHERE me_auto = @p2", state, stamp, memo.FrmInfo.MemoAuto)
        Return memo.FrmInfo.MemoAuto
    End Function

    Protected Function OpenList() As frmMemolist
        Dim list As New frmMemolist With {.Userid = User}
        list.Show()
        Return list
    End Function

    Protected Shared Function Rows(list As frmMemolist) As Integer()
        Dim sv = list.SprMemolist.Sheets(0)
        Return Enumerable.Range(0, sv.RowCount).Select(Function(r) CInt(sv.Cells(r, 1).Value)).ToArray()
    End Function

    ''' <summary>Raises a control's event the way its own input would.</summary>
    Protected Shared Sub Raise(target As Object, method As String, e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Protected Shared Function Grid(list As frmMemolist) As DataGridView
        Return list.SprMemolist.Controls.OfType(Of DataGridView)().Single()
    End Function

    ''' <summary>A click on a grid cell; row -1 is the column header. A single click on a cell comes
    ''' as the mouse gives it: the press, then the click.</summary>
    Protected Shared Sub ClickCell(list As frmMemolist, row As Integer, column As Integer, button As MouseButtons, Optional twice As Boolean = False)
        If row >= 0 AndAlso Not twice Then
            Dim cell = Grid(list).GetCellDisplayRectangle(column, row, False)
            Dim press As New MouseEventArgs(button, 1, cell.X + 2, cell.Y + 2, 0)
            Raise(Grid(list), "OnMouseDown", press)
            Raise(Grid(list), "OnMouseClick", press)
            Return
        End If
        Raise(Grid(list), If(row < 0, "OnColumnHeaderMouseClick", "OnCellMouseDoubleClick"),
              New DataGridViewCellMouseEventArgs(column, row, 1, 1, New MouseEventArgs(button, If(twice, 2, 1), 1, 1, 0)))
    End Sub

    Protected Shared Sub SelectRows(list As frmMemolist, ParamArray rows() As Integer)
        Grid(list).ClearSelection()
        For Each r In rows
            Grid(list).Rows(r).Selected = True
        Next
    End Sub

    Protected Shared Sub Key(target As Control, k As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Protected Shared Sub Deactivate(memo As frmMemo)
        Raise(memo, "OnDeactivate", EventArgs.Empty)
    End Sub

    ''' <summary>Runs the action and gives the message box it raises the answer.</summary>
    Protected Shared Sub Answer(result As DialogResult, action As Action)
        Dim asked = False
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                   If box IsNot Nothing Then box.DialogResult = result : asked = True
                               End Sub
            t.Start()
            action()
        End Using
        Assert.True(asked)
    End Sub
End Class
