' Keeps sticky memos in two tables: memo, with one row per memo owned by a user, and memoposition,
' which holds per-computer placement linked by the memo's id. It also opens frmMemo windows for
' those memos. Creating a memo inserts the memo row first, and the id that comes back keys both
' the position row and the form. Delete, close and restore write matching dc codes ('1', '2', '0')
' to both tables, and a complete delete removes both rows. String values are escaped through
' SqlText before being joined into the SQL run on the shared myCon, and the module also holds
' Spread grid helpers and an open-form lookup.
Imports FarPoint.Win.Spread
Imports pelnodexModCommon

Module modMemo
    ''' <summary>
    ''' Builds "R,G,B" text and drops alpha, so Color.FromArgb(255, 128, 0) gives "255,128,0".
    ''' </summary>
    Public Function RGBColorRead(ByVal Color As System.Drawing.Color) As String
        Return Color.R & "," & Color.G & "," & Color.B
    End Function

    Public Sub NewMemoCreate(Userid As String, Optional MemoColor As System.Drawing.Color = Nothing)
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        Dim nMemoAuto As Integer

        ' This insert must run first, because nMemoAuto is filled by the My_EXECUTE call below and
        ' then keys the position row and the form.
        strSQL = " INSERT INTO memo (me_userid, me_indate) " &
            "VALUES ('" & SqlText(Userid) & "', " &
            "DATE_FORMAT(now(),'%Y%m%d%H%i%s')) "
        Call My_EXECUTE(myCon, strSQL, WSREC.DBDir, nMemoAuto)

        strSQL1 = " INSERT INTO memoposition (mep_meauto, mep_computername, mep_indate) " &
            "VALUES ('" & nMemoAuto & "', " &
            "'" & SqlText(COMNAME) & "', " &
            "DATE_FORMAT(now(),'%Y%m%d%H%i%s')) "

        Call My_EXECUTE(myCon, strSQL1, WSREC.DBDir)

        Dim Formdlg As New frmMemo
        Formdlg.NewGubun = True
        Formdlg.FrmInfo.MemoAuto = nMemoAuto
        Formdlg.FrmInfo.Userid = Userid
        Formdlg.StartPosition = FormStartPosition.CenterScreen

        ' For a Color structure, Nothing is the empty default, so the color is passed on only when
        ' the caller supplied one; Color.Black still counts as supplied.
        If MemoColor <> Nothing Then
            Formdlg.NewMemoColor = MemoColor
        End If

        Formdlg.Show()
        ' Show is modeless, so clearing this local reference does not close the window.
        Formdlg = Nothing
    End Sub

    Public Sub PreMemoLoad(MemoAuto As Integer, Userid As String)
        Dim Formdlg As New frmMemo
        ' Opens an existing memo with NewGubun False; unlike NewMemoCreate, no rows are written.
        Formdlg.NewGubun = False
        Formdlg.FrmInfo.MemoAuto = MemoAuto
        Formdlg.FrmInfo.Userid = Userid
        Formdlg.Show()
    End Sub

    Public Sub MemoDelete(MemoAuto As Integer, Userid As String)
        Dim strSQL As String
        Dim strSQL1 As String

        ' This is a soft delete with a timestamp. The memo row must also match the user, but the
        ' position update filters only by memo id, so position rows from every computer are
        ' marked.
        strSQL = " UPDATE memo SET me_dc = '1', me_dcdate = DATE_FORMAT(Now(),'%Y%m%d%H%i%s') " &
            "WHERE me_auto = '" & MemoAuto & "' AND me_userid = '" & SqlText(Userid) & "' "
        Call My_EXECUTE(myCon, strSQL, WSREC.DBDir)

        strSQL1 = " UPDATE memoposition SET mep_dc = '1', mep_dcdate = DATE_FORMAT(Now(),'%Y%m%d%H%i%s') " &
            "WHERE mep_meauto = '" & MemoAuto & "' "
        Call My_EXECUTE(myCon, strSQL1, WSREC.DBDir)
    End Sub

    Public Sub MemoClose(MemoAuto As Integer, Userid As String)
        Dim strSQL As String
        Dim strSQL1 As String

        ' Close sets status '2' and records no timestamp.
        strSQL = " UPDATE memo SET me_dc = '2' WHERE me_auto = '" & MemoAuto & "' AND me_userid = '" & SqlText(Userid) & "' "
        Call My_EXECUTE(myCon, strSQL, WSREC.DBDir)

        strSQL1 = " UPDATE memoposition SET mep_dc = '2' WHERE mep_meauto = '" & MemoAuto & "' "
        Call My_EXECUTE(myCon, strSQL1, WSREC.DBDir)
    End Sub

    Public Sub MemoBokwon(MemoAuto As Integer, Userid As String)
        Dim strSQL As String
        Dim strSQL1 As String

        ' Restore resets both tables to '0' and then reopens the memo window.
        strSQL = " UPDATE memo SET me_dc = '0' WHERE me_auto = '" & MemoAuto & "' AND me_userid = '" & SqlText(Userid) & "' "
        Call My_EXECUTE(myCon, strSQL, WSREC.DBDir)

        strSQL1 = " UPDATE memoposition SET mep_dc = '0' WHERE mep_meauto = '" & MemoAuto & "' "
        Call My_EXECUTE(myCon, strSQL1, WSREC.DBDir)

        PreMemoLoad(MemoAuto, Userid)
    End Sub

    Public Sub MemoCompleteDelete(MemoAuto As Integer, Userid As String)
        Dim strSQL As String
        Dim strSQL1 As String

        ' Hard delete, so the rows cannot be restored afterwards.
        strSQL = " DELETE FROM memo WHERE me_auto = '" & MemoAuto & "' AND me_userid = '" & SqlText(Userid) & "' "
        Call My_EXECUTE(myCon, strSQL, WSREC.DBDir)

        strSQL1 = " DELETE FROM memoposition WHERE mep_meauto = '" & MemoAuto & "' "
        Call My_EXECUTE(myCon, strSQL1, WSREC.DBDir)
    End Sub

    Public Sub MemoPositionClear(MemoAuto As Integer, Comname As String, Xpoint As Integer, Ypoint As Integer)
        Dim strSQL As String = ""

        ' Updates the position only for this memo on the named computer; if no such row exists,
        ' the UPDATE changes nothing.
        strSQL = " UPDATE memoposition SET " &
            "mep_xpoint = '" & Xpoint & "', " &
            "mep_ypoint = '" & Ypoint & "' " &
            "WHERE mep_meauto = '" & MemoAuto & "' AND mep_computername = '" & SqlText(Comname) & "' "
        Call My_EXECUTE(myCon, strSQL, WSREC.DBDir)
    End Sub

    Public Sub SetActiveCell_RClick(Spread As FarPoint.Win.Spread.FpSpread, e As FarPoint.Win.Spread.CellClickEventArgs)
        ' On a right-click outside the column header, the active cell moves to the clicked cell
        ' only when there is at most one range and it is empty or one row tall, so a multi-row
        ' block stays selected.
        If e.Button = Windows.Forms.MouseButtons.Right And e.ColumnHeader = False Then
            With Spread.ActiveSheet
                If .GetSelections().Count() <= 1 Then
                    If .SelectionCount = 0 OrElse .GetSelection(0).RowCount = 1 Then
                        .SetActiveCell(e.Row, e.Column)
                    End If
                End If
            End With
        End If
    End Sub

    Public Function IsBlockedSpread(Spread As FarPoint.Win.Spread.FpSpread, Optional nSheet As Integer = 0) As Boolean
        With Spread.Sheets(nSheet)
            ' Returns True for more than one range or a first range taller than one row. AndAlso
            ' keeps GetSelection(0) from running when nothing is selected.
            If .SelectionCount > 0 AndAlso (.SelectionCount > 1 Or .GetSelection(0).RowCount > 1) Then
                IsBlockedSpread = True
            Else
                IsBlockedSpread = False
                Exit Function
            End If
        End With
    End Function

    Public Function MemoSettingRead(Userid As String, Optional ByRef CodeValue As String = "") As Boolean
        Dim strSQL As String = ""
        Dim DT As DataTable

        ' The user id is matched against bl_code, and bl_etc1 holds the Y/N flag.
        strSQL = String.Format(" SELECT bl_user, bl_code, bl_etc1 FROM baselist WHERE bl_gubun = 'memo' AND bl_myung = '메모설정' AND bl_code = '{0}' ", SqlText(Userid))
        DT = My_SELECT(myCon, strSQL, WSREC.DBDir)

        ' If no setting row exists, one is created with 'N' and an empty bl_user and True is
        ' returned, leaving CodeValue as the caller passed it.
        If DT.Rows.Count = 0 Then
            Dim strSQL1 As String
            strSQL1 = String.Format(" INSERT INTO baselist (bl_gubun, bl_myung, bl_code, bl_user, bl_etc1) " &
                                    "VALUES ('memo', '메모설정', '{0}', '', 'N') ", SqlText(Userid))
            Call My_EXECUTE(myCon, strSQL1, WSREC.DBDir)

            MemoSettingRead = True
        Else
            Dim strCodeValue As String = Trim(DT.Rows(0)("bl_etc1") & "")
            Dim strUser As String = Trim(DT.Rows(0)("bl_user") & "")

            ' 'N' returns True, and 'Y' returns True only when bl_user equals this computer's
            ' COMNAME. So 'Y' held by another computer, or any other value, returns False.
            If strCodeValue = "N" Then
                MemoSettingRead = True
            ElseIf strCodeValue = "Y" And strUser = COMNAME Then
                MemoSettingRead = True
            Else
                MemoSettingRead = False
            End If

            CodeValue = strCodeValue
        End If

        DT.Dispose()
        DT = Nothing

    End Function

    Public Function FormFind(FormTag As String, FormName As String) As Boolean
        ' Restores and activates the first open form whose Name and Tag both match.
        For Each frm As Form In Application.OpenForms
            If frm.Name = FormName And frm.Tag = FormTag Then
                frm.WindowState = FormWindowState.Normal '**최소화 된 폼 복구
                frm.Activate() '**현재 활성화 
                Return True
            End If
        Next
        Return False
    End Function

    Private Function SqlText(Value As String) As String
        ' Appending "" turns a Nothing value into an empty string before escaping.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Value & "")
    End Function
End Module
