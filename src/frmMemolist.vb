' Shows one user's memos in a spreadsheet grid, as either the active list or the trash, and runs
' every memo action from it. Load reads the list, restores the settings checkbox, places the
' header search boxes and attaches a resize handler. The context menu, double click and Delete key
' all go through MemoOperation. It turns the selected rows into memo keys from the Auto column and
' passes each key to MemoWork. MemoWork opens or closes memo windows, which it finds by the form
' name "frmMemo" and a Tag equal to the key, and the list is then reloaded through MemoListRead.
Imports pelvoZo.modMemo

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Public Class frmMemolist
#Region "특정 변수"
    ''' <summary>
    ''' Shared handle to the open list, set on Load; cmdRefresh reads its Tag, which is "1" while
    ''' the form is open and Nothing once it starts closing.
    ''' </summary>
    Public Shared f As frmMemolist
    Friend Userid As String
    '----Load 구분------
    Private FormLoadChk As Boolean = False
#End Region


#Region "기본이벤트"
    Private Sub frmMemolist_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim strSet As String = ""

        f = Me
        ' The first read always shows the active list, not the trash, since ChkGubun has not been
        ' touched yet.
        Call MemoListRead(False)
        '설정값을 읽어온다.
        MemoSettingRead(Userid, strSet)
        ' A stored "N" means the box is checked; BaselistMemoSetSave writes "N" for checked and
        ' "Y" for unchecked, so the value round-trips.
        If strSet = "N" Then
            ChkSet.Checked = True
        End If

        Me.Tag = "1"

        Call ControlsLocation()
        Call SpreadSetCursor(Me)

        FormLoadChk = True


        '----------------------------------
        '  스프레드 리사이즈 이벤트 설정
        '----------------------------------
        AddHandler SprMemolist.Resize,
            Sub(se, ev)
                ' Moves the search boxes again whenever the grid resizes, so they stay over their
                ' header cells.
                Call ControlsLocation()
            End Sub
    End Sub
#End Region

#Region "컨트롤위치지정"
    Private Sub ControlsLocation()
        '컨트롤 위치지정
        Call SprHeader_Ctrl(SprMemolist, 2, TxtTitleSearch, 0, -1)
        Call SprHeader_Ctrl(SprMemolist, 3, TxtTextSearch, 0, -1)
    End Sub
#End Region

#Region "ListView에 메모리스트 보여주기"
    Private Sub MemoListRead(DelGubun As Boolean)
        Dim LeTitle, LeText As String
        Dim DbQuery As String
        Dim Dtemp As DataTable
        Dim sv As FarPoint.Win.Spread.SheetView
        Dim i As Integer = 0

        ' The user id is escaped before it is joined into the SQL; the "" makes a Nothing id an
        ' empty string.
        DbQuery = " SELECT * FROM memo WHERE me_userid = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Userid & "") & "' "

        ' me_dc = '1' marks a memo in the trash; any other value, including "0" (shown) and "2"
        ' (hidden), belongs to the active list.
        If DelGubun = True Then
            DbQuery += " AND me_dc = '1' "
        Else
            DbQuery += " AND me_dc <> '1' "
        End If

        ' Newest updates come first, so row 0, which is made active below, is the most recently
        ' changed memo.
        DbQuery += " ORDER BY me_update DESC "

        Dtemp = My_SELECT(myCon, DbQuery, WSREC.DBDir)

        sv = SprMemolist.Sheets(0)

        SprMemolist.SuspendLayout()

        If Not Dtemp.Rows.Count = 0 Then '--검색결과 있음
            sv.RowCount = Dtemp.Rows.Count
            ' Clearing the whole sheet first keeps no value from an earlier load; a row whose
            ' me_dc is neither "0" nor "2", such as a trash row, gets no state image.
            sv.ClearRange(0, 0, sv.RowCount, sv.ColumnCount, True)

            For Each oData As DataRow In Dtemp.Rows
                '메모상태
                Select Case oData.Item("me_dc")
                    Case "0"
                        sv.Cells(i, sv.Columns("상태").Index).Value = MemoStateImageLoad(True)
                        ' The Tag holds the shown/hidden flag that the double-click handler reads
                        ' to decide whether to hide or show the memo.
                        sv.Cells(i, sv.Columns("상태").Index).Tag = True
                    Case "2"
                        sv.Cells(i, sv.Columns("상태").Index).Value = MemoStateImageLoad(False)
                        sv.Cells(i, sv.Columns("상태").Index).Tag = False
                End Select


                ' me_auto is the memo key that MemoOperation reads back from this column for every
                ' action.
                sv.Cells(i, sv.Columns("Auto").Index).Value = oData.Item("me_auto")

                LeTitle = Trim(oData.Item("me_title") & "")
                ' Only the first 50 characters are shown; for example, an 80-character title keeps
                ' characters 0 to 49.
                If LeTitle.Length > 50 Then
                    LeTitle = LeTitle.Substring(0, 50)
                End If
                sv.Cells(i, sv.Columns("제목").Index).Value = LeTitle

                LeText = Trim(oData.Item("me_memo") & "")
                If LeText.Length > 50 Then
                    LeText = LeText.Substring(0, 50)
                End If
                sv.Cells(i, sv.Columns("내용").Index).Value = LeText
                i += 1
            Next

            sv.ActiveRowIndex = 0
        Else
            ' With no rows found, the grid is emptied instead of keeping the previous list.
            sv.RowCount = 0
        End If

        SprMemolist.ResumeLayout()

        sv = Nothing

        Dtemp.Dispose()
        Dtemp = Nothing
    End Sub
#End Region

#Region "메모상태 이미지 불러오기"
    Private Function MemoStateImageLoad(MemoState As Boolean) As Image
        If MemoState = True Then
            Return My.Resources.eye_see
        Else
            Return My.Resources.eye_hide
        End If
    End Function
#End Region

#Region "스프레드 이벤트"
    ''' <summary>
    ''' 스프레드 마우스클릭 이벤트
    ''' </summary>
    Private Sub SprMemolist_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles SprMemolist.CellClick
        If e.Row < 0 Then Exit Sub

        Dim sv As FarPoint.Win.Spread.SheetView = SprMemolist.Sheets(0)

        ' Right-click on a data row first makes that row the active one, so that a menu action
        ' with no block selection works on the row under the cursor.
        If e.ColumnHeader = False And e.Button = MouseButtons.Right Then
            If sv.RowCount > 0 Then
                '반전막대 설정
                SetActiveCell_RClick(SprMemolist, e)

                CmsMenu.Show(Cursor.Position)
            End If
        ElseIf e.ColumnHeader = True And e.Button = MouseButtons.Left Then
            ' Sorting is limited to the title and text columns.
            If e.Column = 2 Or e.Column = 3 Then
                Call SpreadSort(SprMemolist, e)
            End If
        ElseIf e.ColumnHeader = True And e.Button = MouseButtons.Right Then
            ' Only one search box is visible at a time; opening one hides the other and clears its
            ' text.
            Select Case e.Column
                Case 2
                    TxtTitleSearch.Visible = True
                    TxtTitleSearch.Text = ""
                    TxtTitleSearch.Focus()

                    TxtTextSearch.Visible = False
                Case 3
                    TxtTextSearch.Visible = True
                    TxtTextSearch.Text = ""
                    TxtTextSearch.Focus()

                    TxtTitleSearch.Visible = False
            End Select
        End If

        sv = Nothing
    End Sub

    ''' <summary>
    ''' 스프레드 더블클릭 이벤트
    ''' </summary>
    Private Sub SprMemolist_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles SprMemolist.CellDoubleClick
        If e.Row < 0 Or e.ColumnHeader = True Then Exit Sub

        Dim sv As FarPoint.Win.Spread.SheetView = SprMemolist.Sheets(0)

        ' Double click toggles visibility only in the active list; in trash mode it does nothing.
        If ChkGubun.Checked = False Then
            If sv.Cells(sv.ActiveRowIndex, sv.Columns("상태").Index).Tag = True Then
                MemoOperation("감추기")
            Else
                MemoOperation("보이기")
            End If
        End If

        sv = Nothing
    End Sub
#End Region

#Region "새메모작성"
    Private Sub cmdNewMemo_Click(sender As Object, e As EventArgs) Handles cmdNewMemo.Click
        NewMemoCreate(Userid, Nothing)
    End Sub
#End Region

#Region "종료"
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub
#End Region

#Region "새로고침"
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        If FormLoadChk = False Then Exit Sub
        ' Tag is Nothing once FormClosing has run, so a closing list is not reloaded.
        If Not f.Tag Is Nothing Then
            Call MemoListRead(ChkGubun.Checked)
        End If
    End Sub
#End Region

#Region "설정창 보이기"
    Private Sub cmdSetting_Click(sender As Object, e As EventArgs) Handles cmdSetting.Click
        If PnlSetting.Visible = False Then
            PnlSetting.Visible = True
        Else
            PnlSetting.Visible = False
        End If
    End Sub
#End Region

#Region "해당 폼 닫기"
    ''' <summary>
    ''' 해당 폼 닫는 함수
    ''' </summary>
    ''' <param name="FormTag">창 고유번호</param>
    ''' <param name="FormName">창 이름</param>
    Private Sub MemoFormClose(FormTag As String, FormName As String)
        For Each fc As Form In Application.OpenForms
            ' A memo window is matched by form name plus Tag. The loop is left right after Close
            ' so that Application.OpenForms is not enumerated further after closing changes it.
            If fc.Name = FormName And fc.Tag = FormTag Then
                fc.Close()
                Exit Sub
            End If
        Next
    End Sub
#End Region

#Region "메모우클릭"

    ''' <summary>
    ''' 메모 보이기
    ''' </summary>
    Private Sub tsmShow_Click(sender As Object, e As EventArgs) Handles tsmShow.Click
        MemoOperation("보이기")
    End Sub

    ''' <summary>
    ''' 메모감추기
    ''' </summary>
    Private Sub tsmHide_Click(sender As Object, e As EventArgs) Handles tsmHide.Click
        MemoOperation("감추기")
    End Sub

    ''' <summary>
    ''' 버리기
    ''' </summary>
    Private Sub tsmDC_Click(sender As Object, e As EventArgs) Handles tsmDC.Click
        MemoOperation("삭제")
    End Sub

    ''' <summary>
    ''' 복원하기
    ''' </summary>
    Private Sub tsmBokwon_Click(sender As Object, e As EventArgs) Handles tsmBokwon.Click
        MemoOperation("복원")
    End Sub

    ''' <summary>
    ''' 메모 영구삭제
    ''' </summary>
    Private Sub tsmDelete_Click(sender As Object, e As EventArgs) Handles tsmDelete.Click
        MemoOperation("영구삭제")
    End Sub

    ''' <summary>
    ''' 메모 위치 초기화
    ''' </summary>
    Private Sub tsmPositionClear_Click(sender As Object, e As EventArgs) Handles tsmPositionClear.Click
        MemoOperation("메모위치초기화")
    End Sub

#End Region

#Region "메모동작"
    Private Sub MemoOperation(MemoGubun As String)
        Dim sv As FarPoint.Win.Spread.SheetView
        Dim crg() As FarPoint.Win.Spread.Model.CellRange = Nothing
        Dim rr As Integer
        Dim mychk As Integer = 0

        Dim MemoAuto As Integer = 0
        Dim MsgText As String = ""

        If MemoGubun = "삭제" Then
            MsgText = "휴지통에 버리시겠습니까?"
        ElseIf MemoGubun = "영구삭제" Then
            MsgText = "비우시겠습니까? (해당 메모는 영구 삭제됩니다.)"
        End If
        ' Only discarding and permanent deletion ask first; Cancel ends the operation before any
        ' row is touched.
        If MemoGubun = "삭제" Or MemoGubun = "영구삭제" Then
            If Msg("선택한 메모를 " & MsgText, MessageBoxButtons.OKCancel, 1, "") = DialogResult.Cancel Then Exit Sub
        End If

        sv = SprMemolist.Sheets(0)
        SprMemolist.SuspendLayout()

        ' With a block selection, every row of every selected range is handled; otherwise only the
        ' active row is.
        If IsBlockedSpread(SprMemolist, 0) Then '블럭여부 확인
            crg = sv.GetSelections()

            For j As Integer = 0 To crg.Length - 1

                For i As Integer = 0 To crg(j).RowCount - 1
                    Select Case MemoGubun
                        Case "보이기", "감추기", "영구삭제", "삭제", "메모위치초기화"
                            rr = crg(j).Row + i
                        Case "복원"
                            ' Each restore refreshes the trash list, so the rows below a restored
                            ' one move up by one.
                            rr = crg(j).Row + i - mychk
                            mychk += 1
                    End Select

                    ' The Auto value is passed to MemoWork, whose parameter is a String, so the
                    ' number is converted back to text there.
                    MemoAuto = CInt(sv.Cells(rr, sv.Columns("Auto").Index).Value)

                    Call MemoWork(MemoAuto, Userid, MemoGubun)

                Next
            Next
        Else
            MemoAuto = CInt(sv.Cells(sv.ActiveRowIndex, sv.Columns("Auto").Index).Value)

            Call MemoWork(MemoAuto, Userid, MemoGubun)

        End If

        SprMemolist.ResumeLayout()

        sv = Nothing

        ' The list is reloaded after every selected memo is processed. A memo window that opens
        ' in the loop reloads it at once through its save; only a restore takes a row out above
        ' the ones still to come, which the row arithmetic above allows for.
        Call MemoListRead(ChkGubun.Checked)
    End Sub

    ''' <summary>
    ''' 동작
    ''' </summary>
    Private Sub MemoWork(MemoAuto As String, Userid As String, MemoGubun As String)
        Select Case MemoGubun
            Case "보이기"
                ' Shows a memo only when no window for its key is open, so showing it twice does
                ' not open a second window.
                If FormFind(MemoAuto, "frmMemo") = False Then
                    Call PreMemoLoad(MemoAuto, Userid)
                End If
            Case "감추기"
                ' Hiding affects only a memo whose window is open; a memo that is already hidden
                ' is left as it is.
                If FormFind(MemoAuto, "frmMemo") = True Then '폼이 존재하면
                    Call MemoFormClose(MemoAuto, "frmMemo") 'Form창 닫기
                    Call MemoClose(MemoAuto, Userid)
                End If
            Case "삭제"
                ' The database is updated before any open window for the memo is closed.
                Call MemoDelete(MemoAuto, Userid)

                If FormFind(MemoAuto, "frmMemo") = True Then
                    Call MemoFormClose(MemoAuto, "frmMemo")
                End If
            Case "복원"
                Call MemoBokwon(MemoAuto, Userid)
            Case "영구삭제"
                Call MemoCompleteDelete(MemoAuto, Userid)
            Case "메모위치초기화"
                ' These are the coordinates that centre a window the size of this list form on the
                ' primary screen; for example, a 1920-wide screen and a 400-wide form give 1920/2
                ' − 400/2 = 760.
                Dim LeftPosi As String = Screen.PrimaryScreen.Bounds.Width / 2 - Size.Width / 2
                Dim TopPosi As String = Screen.PrimaryScreen.Bounds.Height / 2 - Size.Height / 2

                ' The window is closed, its stored position is reset for this computer (COMNAME),
                ' and it is then reopened so that it appears at the new place.
                Call MemoFormClose(MemoAuto, "frmMemo")

                '--PC기본값위치 DB에 업데이트
                Call MemoPositionClear(MemoAuto, COMNAME, LeftPosi, TopPosi)

                Call PreMemoLoad(MemoAuto, Userid)
        End Select
    End Sub
#End Region

#Region "메모 휴지통체크박스"
    Private Sub ChkGubun_CheckedChanged(sender As Object, e As EventArgs) Handles ChkGubun.CheckedChanged
        Dim sv As FarPoint.Win.Spread.SheetView = SprMemolist.Sheets(0)

        'ListView에 메모목록보여주기
        If ChkGubun.Checked = False Then
            ' Column 0 is visible in the active list and hidden in the trash, which has no state
            ' image to show.
            sv.Columns(0).Visible = True
            ' The menu is switched to suit the mode: restore and permanent delete in the trash,
            ' and show, hide, discard and position reset in the active list.
            tsmBokwon.Visible = False
            tsmDelete.Visible = False
            tsmDC.Visible = True
            tsmHide.Visible = True
            tsmShow.Visible = True
            tsmPositionClear.Visible = True
        Else
            sv.Columns(0).Visible = False
            tsmBokwon.Visible = True
            tsmDelete.Visible = True
            tsmDC.Visible = False
            tsmHide.Visible = False
            tsmShow.Visible = False
            tsmPositionClear.Visible = False
        End If

        sv = Nothing

        ' The list is reloaded for the new mode and the search boxes are placed again, since the
        ' visible columns have changed.
        Call MemoListRead(ChkGubun.Checked)
        Call ControlsLocation()
    End Sub
#End Region

#Region "스프레드 내부 이벤트"
    ''' <summary>
    ''' 스프레드 내부 Delete키로 메모 버리기
    ''' </summary>
    Private Sub SprMemolist_KeyDown(sender As Object, e As KeyEventArgs) Handles SprMemolist.KeyDown
        Dim sv As FarPoint.Win.Spread.SheetView = SprMemolist.Sheets(0)

        ' Delete discards a memo in the active list and removes it for good in the trash; both
        ' paths ask for confirmation in MemoOperation.
        If e.KeyCode = Keys.Delete And sv.RowCount > 0 Then
            If ChkGubun.Checked = True Then
                MemoOperation("영구삭제")
            Else
                MemoOperation("삭제")
            End If
        End If

        sv = Nothing
    End Sub

    ''' <summary>
    ''' 검색키
    ''' </summary>
    Private Sub TxtTitleSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtTitleSearch.KeyDown, TxtTextSearch.KeyDown
        ' One handler serves both search boxes and tells them apart by the sender's Name.
        Dim txt As TextBox = sender

        If e.KeyCode = Keys.Enter Then
            Dim sv As FarPoint.Win.Spread.SheetView = SprMemolist.Sheets(0)

            Select Case txt.Name
                Case TxtTitleSearch.Name
                    Call SpreadSeek(SprMemolist, sv.Columns("제목").Index, Trim(TxtTitleSearch.Text), False, False)
                Case TxtTextSearch.Name
                    Call SpreadSeek(SprMemolist, sv.Columns("내용").Index, Trim(TxtTextSearch.Text), False, False)
            End Select

            sv = Nothing

            ' Enter runs the search on the trimmed text and then hides the box again.
            txt.Visible = False
        End If


    End Sub
#End Region

    Private Sub frmMemolist_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Tag = Nothing
    End Sub

    Private Sub ChkSet_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSet.CheckedChanged
        If FormLoadChk = False Then Exit Sub

        BaselistMemoSetSave()
    End Sub

#Region "BaselistMemoSetSave"
    ''' <summary>
    ''' BaselistMemoSetSave
    ''' </summary>
    Private Sub BaselistMemoSetSave()
        Dim strSet, strSetUser As String
        Dim QuerySave As String

        '해당USER값 읽어오는 부분
        strSet = IIf(ChkSet.Checked = True, "N", "Y")
        strSetUser = IIf(ChkSet.Checked = True, "", COMNAME)

        ' Only the baselist row that holds this user's memo setting is updated, with bl_gubun
        ' 'memo', bl_myung '메모설정' and bl_code equal to the user id; the user id and computer name
        ' are escaped, while strSet can only be "N" or "Y".
        QuerySave = String.Format("UPDATE baselist SET                              
                              bl_etc1 = '{0}',
                              bl_user = '{1}'
                              WHERE bl_gubun = 'memo' AND bl_myung = '메모설정' AND bl_code = '{2}' ",
                             strSet, MySql.Data.MySqlClient.MySqlHelper.EscapeString(strSetUser & ""), MySql.Data.MySqlClient.MySqlHelper.EscapeString(Userid & ""))

        My_EXECUTE(myCon, QuerySave, WSREC.DBDir)

    End Sub
#End Region

    ''' <summary>
    ''' 설정창 포커스 해제시 창 닫기
    ''' </summary>
    Private Sub ChkSet_Leave(sender As Object, e As EventArgs) Handles ChkSet.Leave
        ' The settings panel closes when focus leaves its checkbox.
        If PnlSetting.Visible = True Then
            PnlSetting.Visible = False
        End If
    End Sub
End Class
