' A sticky-note window that loads one memo row and a per-computer position row from MySQL, lets
' the user edit text, fonts, title and header colours, pin or fold the window, and writes the
' state back. FrmInfo is the snapshot of the last saved state: FormInfoRead copies the controls
' into it, MemoChangeChk compares the controls against it, and MemoSave writes it out, so save
' paths call FormInfoRead before MemoSave. The toggle states for pin, fold, font panel and title
' panel live in control Tag strings, "0" for off and "1" for on. FormLoadChk mutes handlers while
' Load sets up the controls, and FormClose stops Deactivate from saving during a close. WndProc
' supplies its own edge-resize hit testing and drag-moving.
Imports pelnodexModCommon.modCommon
Imports DevComponents.DotNetBar
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Text
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls


Public Class frmMemo
#Region "제어 및 변수 선언"

    ''' <summary>
    ''' Snapshot of the memo as last read or saved. MemoChangeChk diffs against it, and MemoSave
    ''' writes from it.
    ''' </summary>
    Friend Structure FormInfo
        Dim MemoAuto As Integer                '자동번호
        Dim Userid As String                  '아이디
        Dim MemoTitle As String                '메모 제목
        Dim MemoText As String                 '메모 내용
        Dim MemoRtf As String                 '메모 Rtf 내용
        Dim MemoHeight As Integer              '메모 높이
        Dim MemoWidth As Integer               '메모 폭
        Dim MemoXpoint As Integer              '메모 x포인트
        Dim MemoYpoint As Integer              '메모 y포인트
        ''' <summary>
        ''' A fold point of zero means none is recorded yet. cmdFold_Click then takes the current
        ''' location instead of moving the window.
        ''' </summary>
        Dim MemoFoldXpoint As Integer          '메모 접포인트 x
        Dim MemoFoldYPoint As Integer          '메모 접포인트 y
        Dim MemoHeaderBackColor As String      '메모 상단 바탕색
        Dim MemoHeaderForecolor As String      '메모 상단 글자색
        Dim MemoOntop As Boolean               '메모 항상위에
        Dim Memofold As Boolean                '메모 접기
        ''' <summary>
        ''' Full size captured when folding. It is restored on unfold and saved in place of the
        ''' 250x25 bar size while folded.
        ''' </summary>
        Dim MemoPrewidth As Integer            '메모 접기 전 폭
        Dim MemoPreHeight As Integer           '메모 접기 전 높이
    End Structure
    ''' <summary>
    ''' When True, Load skips the database read. MemoSave only issues UPDATE statements, so the rows
    ''' keyed by FrmInfo.MemoAuto must already exist for its saves to take effect.
    ''' </summary>
    Friend NewGubun As Boolean
    Friend FrmInfo As New FormInfo
    ''' <summary>
    ''' Compared with Nothing, the default Color, so leaving it unset keeps the designer header
    ''' colour.
    ''' </summary>
    Friend NewMemoColor As Color
    ''' <summary>
    ''' Cursor position minus form location in screen pixels, taken at left-button-down and used by
    ''' WndProc to keep that offset while dragging.
    ''' </summary>
    Private OffSet As Point = Point.Empty
    ''' <summary>
    ''' Press point in the title label's or panel's own client coordinates.
    ''' </summary>
    Private mousePoint As Point
    Private FormLoadChk As Boolean = False  '폼 로드 체크
    Private FormClose As Boolean = False    '종료

#Region "마우스 크기조절"

    ''' <summary>
    ''' Win32 message codes and WM_NCHITTEST results. Returning an HT edge code makes Windows resize
    ''' the form from that edge.
    ''' </summary>
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const WM_MOUSEMOVE As Integer = &H200
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const MK_LBUTTON As Integer = &H1

    Private Const HTLEFT As Integer = &HA
    Private Const HTRIGHT As Integer = &HB
    Private Const HTTOP As Integer = &HC
    Private Const HTTOPLEFT As Integer = &HD
    Private Const HTTOPRIGHT As Integer = &HE
    Private Const HTBOTTOM As Integer = &HF
    Private Const HTBOTTOMLEFT As Integer = &H10
    Private Const HTBOTTOMRIGHT As Integer = &H11
    ''' <summary>
    ''' Hit testing treats a 4-pixel band along each side as a resize edge. The four corners are
    ''' tested before the plain edges, so a point in both bands gets the diagonal code.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_NCHITTEST Then
            ' lParam holds screen coordinates, with x in the low 16 bits and y in the high 16
            ' bits, both signed: a screen left of or above the primary gives negative values.
            Dim p = New Point(m.LParam.ToInt32() << 16 >> 16, m.LParam.ToInt32() >> 16)
            p = PointToClient(p)

            ' Example: with Width 450, a client x of 447 is past 446 and reports the right edge.
            ' An x of 2 is under 4 and reports the left edge.
            Dim isTop = p.Y < ClientRectangle.Y + 4
            Dim isLeft = p.X < ClientRectangle.X + 4
            Dim isRight = p.X > (Width - 4)
            Dim isBottom = p.Y > (Height - 4)

            If isTop And isLeft Then
                m.Result = CType(HTTOPLEFT, IntPtr)
                Return
            ElseIf isTop And isRight Then
                m.Result = CType(HTTOPRIGHT, IntPtr)
                Return
            ElseIf isBottom And isLeft Then
                m.Result = CType(HTBOTTOMLEFT, IntPtr)
                Return
            ElseIf isBottom And isRight Then
                m.Result = CType(HTBOTTOMRIGHT, IntPtr)
                Return
            ElseIf isLeft Then
                m.Result = CType(HTLEFT, IntPtr)
                Return
            ElseIf isTop Then
                m.Result = CType(HTTOP, IntPtr)
                Return
            ElseIf isRight Then
                m.Result = CType(HTRIGHT, IntPtr)
                Return
            ElseIf isBottom Then
                m.Result = CType(HTBOTTOM, IntPtr)
                Return
            End If
        ElseIf m.Msg = WM_LBUTTONDOWN Then
            ' WM_LBUTTONDOWN - WM_LBUTTONUP을 이용함.               
            OffSet = New Point(Control.MousePosition.X - Me.Location.X, Control.MousePosition.Y - Me.Location.Y)
        ElseIf m.Msg = WM_MOUSEMOVE Then
            ' WM_LBUTTONDOWN 이후 마우스 이동     
            If m.WParam.ToInt32() = MK_LBUTTON Then
                Me.Location = New Point(Control.MousePosition.X - OffSet.X, Control.MousePosition.Y - OffSet.Y)
            End If
        End If
        ' Non-edge hit tests and all other messages still get default handling.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Draws a 2-pixel frame in the header colour. Colour changes call Invalidate so this frame
    ''' follows them.
    ''' </summary>
    Private Sub frmMemo_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim myPen As Pen = New Pen(PnlTitle.BackColor, 2) 'Pen 클래스 인스턴스 생성
        e.Graphics.DrawRectangle(myPen, Me.ClientRectangle) 'Rectangle 으로 그리기
        myPen.Dispose()
    End Sub
#End Region

#End Region

#Region "폼 컨트롤"

#Region "폼로드"

    Private Sub frmMemo_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' COMNAME keys the memoposition rows, so each computer keeps its own window position for
        ' the same memo.
        If COMNAME = "" Then COMNAME = My.Computer.Name

        If Not NewGubun Then
            ' No row means the memo is marked deleted (me_dc '1'), belongs to another user or does
            ' not exist. The form then closes without saving anything over that row.
            If Not MemoSetRead() Then Me.Close() : Exit Sub
        Else
            If NewMemoColor <> Nothing Then
                PnlTitle.BackColor = NewMemoColor
                lblTitle.BackColor = NewMemoColor
            End If
        End If

        ' Runs while FormLoadChk is still False, so the font handlers fired by these defaults
        ' return early and leave the loaded RTF untouched.
        Font_BaseSetting()           '폰트설정 초기화
        ' Snapshot first, then save with "0", so the row's update timestamp is stamped on every
        ' open.
        FormInfoRead()               '창 상태 정보 
        MemoSave("0")                '메모저장
        ' Tag carries the memo number on the form itself.
        Me.Tag = FrmInfo.MemoAuto
        Me.Activate()

        ' Only from here on do the control handlers, Resize and Deactivate react.
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' Copies control state into FrmInfo. Fold points and pre-fold sizes are not touched, since
    ''' cmdFold_Click and the title-bar drag maintain them. Any Tag other than "0" reads as True.
    ''' </summary>
    Private Sub FormInfoRead()
        With FrmInfo
            .MemoTitle = lblTitle.Text
            .MemoText = txt_Memo.Text
            .MemoRtf = txt_Memo.Rtf
            .MemoHeight = Me.Height
            .MemoWidth = Me.Width
            .MemoXpoint = Me.Location.X
            .MemoYpoint = Me.Location.Y
            .MemoHeaderBackColor = RGBColorRead(PnlTitle.BackColor)
            .MemoHeaderForecolor = RGBColorRead(lblTitle.ForeColor)
            .MemoOntop = If(cmdTopMost.Tag = "0", False, True)
            .Memofold = If(cmdFold.Tag = "0", False, True)
        End With
    End Sub

    ''' <summary>
    ''' Returns False when no row matches the memo number and user. Otherwise it fills the title,
    ''' text, RTF, colours, position and size, then replays the pin and fold flags.
    ''' </summary>
    Private Function MemoSetRead() As Boolean
        Dim Sql As String = " SELECT * FROM memo WHERE me_auto = '" & FrmInfo.MemoAuto & "' AND me_userid = '" & SqlValue(FrmInfo.Userid) & "' AND me_dc <> '1' "
        Dim DT As DataTable = My_SELECT(myCon, Sql, WSREC.DBDir)
        If DT.Rows.Count = 0 Then
            MemoSetRead = False
        Else
            With FrmInfo
                lblTitle.Text = Trim(DT.Rows(0).Item("me_title") & "")
                txt_Memo.Text = Trim(DT.Rows(0).Item("me_memo") & "")
                ' me_rtf holds compressed bytes. They are decompressed and decoded as code page
                ' 949, which mirrors how MemoSave encodes them.
                Dim bytesubData() As Byte = DecompressByte_FromByte(DT.Rows(0).Item("me_rtf"))
                txt_Memo.Rtf = Encoding.GetEncoding(949).GetString(bytesubData)

                PnlTitle.BackColor = ColorFromArgb_Str(DT.Rows(0).Item("me_headerbackcolor"))
                lblTitle.ForeColor = ColorFromArgb_Str(DT.Rows(0).Item("me_headerforecolor"))

                ' Position is applied before the size, so a centred default position is computed
                ' from the designer size, not the stored one.
                MemoLocationRead(FrmInfo.MemoAuto)
                Me.Height = DT.Rows(0).Item("me_height")
                Me.Width = DT.Rows(0).Item("me_width")

                ' The stored flags are applied by calling the toggle handlers. Each handler flips
                ' its Tag, so this relies on the Tag still being in its off state.
                If DT.Rows(0).Item("me_ontop") = "0" Then
                Else : cmdTopMost_Click(Me, Nothing)
                End If

                If DT.Rows(0).Item("me_minimal") = "0" Then
                Else : cmdFold_Click(Me, Nothing)
                End If
            End With
            MemoSetRead = True
        End If

        DT.Dispose() : DT = Nothing
    End Function

    ''' <summary>
    ''' Looks up this computer's position for the memo. When there is none, it centres the window
    ''' and inserts a row so later position UPDATEs have a row to hit.
    ''' </summary>
    Private Sub MemoLocationRead(Auto As Integer)
        Dim Sql As String = " SELECT * FROM memoposition WHERE mep_meauto = " & Auto & " AND mep_computername = '" & SqlValue(COMNAME) & "' "
        Dim DT As DataTable = My_SELECT(myCon, Sql, WSREC.DBDir)

        If DT.Rows.Count = 0 Then
            ' Example: on a 1920x1080 primary screen with a 450x350 form, top = 540 - 175 = 365
            ' and left = 960 - 225 = 735. Each value passes through a String before becoming a
            ' Point coordinate.
            Dim TopPosi As String = Screen.PrimaryScreen.Bounds.Height / 2 - Me.Size.Height / 2   '세로크기 기준
            Dim LeftPosi As String = Screen.PrimaryScreen.Bounds.Width / 2 - Me.Size.Width / 2         '가로크기 기준
            Me.Location = New Point(LeftPosi, TopPosi)

            ' REPLACE inserts the row, or replaces one with a matching unique key.
            Dim Str As String = String.Format("REPLACE INTO memoposition ( mep_meauto, mep_computername, mep_xpoint, mep_ypoint, mep_indate ) VALUES (
                    '{0}', '{1}', '{2}', '{3}', DATE_FORMAT(Now(),'%Y%m%d%H%i%s') )",
                    FrmInfo.MemoAuto, SqlValue(COMNAME), LeftPosi, TopPosi)

            My_EXECUTE(myCon, Str, WSREC.DBDir)
        Else
            ' A stored point is applied only when MemoLocationChk accepts it. Otherwise the window
            ' keeps its current location.
            If Not MemoLocationChk(DT.Rows(0).Item("mep_xpoint"), DT.Rows(0).Item("mep_ypoint")) Then
                Me.Location = New Point(DT.Rows(0).Item("mep_xpoint"), DT.Rows(0).Item("mep_ypoint"))
            End If
        End If

        DT.Dispose() : DT = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when either coordinate exceeds the virtual screen's width or height. Example: x
    ''' = 2000 against a 1920-wide virtual screen is rejected.
    ''' </summary>
    Private Function MemoLocationChk(xPoint As Integer, yPoint As Integer) As Boolean
        Dim scWidth As Integer = SystemInformation.VirtualScreen.Width
        Dim scHeight As Integer = SystemInformation.VirtualScreen.Height
        If xPoint > scWidth Or yPoint > scHeight Then
            Me.StartPosition = FormStartPosition.CenterScreen
            Return True
        Else
            Return False
        End If
    End Function
#End Region

#Region "폼 이동"

    Private Sub frmMemo_MouseDown(sender As Object, e As MouseEventArgs) Handles lblTitle.MouseDown, PnlTitle.MouseDown
        mousePoint = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Moves the form by how far the cursor has moved from the press point. Example: pressed at
    ''' (10,5) and now at (30,5), the form shifts 20 pixels right. The label moves with the form, so
    ''' e stays relative to the press.
    ''' </summary>
    Private Sub frmMemo_MouseMove(sender As Object, e As MouseEventArgs) Handles lblTitle.MouseMove, PnlTitle.MouseMove
        If ((e.Button And MouseButtons.Left) <> MouseButtons.None) Then

            Dim XP As Integer = Me.Location.X
            Dim YP As Integer = Me.Location.Y
            Me.Location = New Point(Me.Left - (mousePoint.X - e.X), Me.Top - (mousePoint.Y - e.Y))

            ' Skips the fold-point bookkeeping when the move changed nothing.
            If XP = Me.Location.X And YP = Me.Location.Y Then Exit Sub


            With FrmInfo
                ' A fold point is remembered only when dragged while folded. Dragging the full
                ' window resets it to 0, so the next fold stays wherever the window is.
                If cmdFold.Tag = "0" Then
                    .MemoFoldXpoint = 0
                    .MemoFoldYPoint = 0
                Else
                    .MemoFoldXpoint = Me.Location.X
                    .MemoFoldYPoint = Me.Location.Y
                End If
            End With

        End If
    End Sub

    Private Sub frmMemo_DoubleClick(sender As Object, e As EventArgs) Handles lblTitle.DoubleClick, PnlTitle.DoubleClick
        cmdFold_Click(Me, Nothing)
    End Sub
#End Region

#Region "컨트롤 이벤트"

    ''' <summary>
    ''' Tag "0" means not pinned. Each call flips the pin state and the icon.
    ''' </summary>
    Private Sub cmdTopMost_Click(sender As Object, e As EventArgs) Handles cmdTopMost.Click
        If cmdTopMost.Tag = "0" Then
            cmdTopMost.Tag = "1"
            Me.TopMost = True
            cmdTopMost.Image = My.Resources.thumbtack_01
        Else
            cmdTopMost.Tag = "0"
            Me.TopMost = False
            cmdTopMost.Image = My.Resources.thumbtack_00
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the font bar, then re-lays out the top panel for the new combination.
    ''' </summary>
    Private Sub cmdFont_Click(sender As Object, e As EventArgs) Handles cmdFont.Click
        If cmdFont.Tag = "0" Then
            PnlFont.Visible = True
            cmdFont.Tag = "1"
            cmdFont.Image = My.Resources.FontSet_01
        Else
            PnlFont.Visible = False
            cmdFont.Tag = "0"
            cmdFont.Image = My.Resources.FontSet_00
        End If
        PanelSizeChange(cmdFont.Tag, cmdSet.Tag)

    End Sub

    ''' <summary>
    ''' Opening the title panel preloads the edit box with the current title.
    ''' </summary>
    Private Sub cmdSet_Click(sender As Object, e As EventArgs) Handles cmdSet.Click
        If cmdSet.Tag = "0" Then
            PnlSet.Visible = True
            cmdSet.Tag = "1"
            TxtTitle.Text = lblTitle.Text
            cmdSet.Image = My.Resources.titleSet_01
        Else
            PnlSet.Visible = False
            cmdSet.Tag = "0"
            cmdSet.Image = My.Resources.titleSet_00
        End If
        PanelSizeChange(cmdFont.Tag, cmdSet.Tag)
    End Sub

    ''' <summary>
    ''' Four layouts, keyed by the two panel tags: PnlTop is 0, 27, 52 or 79 pixels high and the
    ''' memo box sits just below it. Example with both open: the box starts at y 105, and a 350-high
    ''' form with a 25-high title bar gives 350 - 25 - 105 + 20 = 240.
    ''' </summary>
    Private Sub PanelSizeChange(FontTag As String, SetTag As String)
        If FontTag = "0" Then               '글꼴버튼 눌렀을 때
            If SetTag = "0" Then           '제목설정 눌렀을 때 내림
                PnlTop.Height = 0
                PnlTop.Visible = False
                txt_Memo.Location = New Point(3, 26)
                txt_Memo.Height = Me.Height - PnlTitle.Height - 2
            Else
                PnlTop.Height = 52
                PnlTop.Visible = True
                txt_Memo.Location = New Point(3, 79)
                txt_Memo.Height = Me.Height - PnlTitle.Height - 79 + 20
            End If
        Else
            If SetTag = "0" Then           '제목버튼 눌렀을 때 올림
                PnlTop.Height = 27
                PnlTop.Visible = True
                txt_Memo.Location = New Point(3, 53)
                txt_Memo.Height = Me.Height - PnlTitle.Height - 53 + 20
            Else
                PnlTop.Height = 79
                PnlTop.Visible = True
                txt_Memo.Location = New Point(3, 105)
                txt_Memo.Height = Me.Height - PnlTitle.Height - 105 + 20
            End If
        End If
    End Sub
#End Region

#Region "글꼴 설정"

    ''' <summary>
    ''' Fills the family list with every installed font family and sets the default family, size 9
    ''' and black.
    ''' </summary>
    Private Sub Font_BaseSetting()
        cmbFontStyle.Items.Clear()

        For Each ffFontFamily As FontFamily In FontFamily.Families
            cmbFontStyle.Items.Add(ffFontFamily.Name)
        Next

        cmbFontStyle.Text = "돋움"
        iiFontSize.Value = 9
        cpbtn_Font.SelectedColor = Color.Black
    End Sub

    Private Sub cmbFontStyle_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFontStyle.SelectedIndexChanged
        If FormLoadChk = False Then Exit Sub
        If Trim(cmbFontStyle.SelectedItem.ToString) = "" Then
        End If

        Try
            ' SelectionFont is Nothing when the selection mixes fonts, so the control's base font
            ' supplies the size instead.
            Dim F As Font = txt_Memo.SelectionFont

            If F Is Nothing Then
                F = txt_Memo.Font
            End If
            Dim fNew As New Font(cmbFontStyle.SelectedItem.ToString, F.Size)
            txt_Memo.SelectionFont = fNew
        Catch
        End Try
    End Sub

    Private Sub iiFontSize_ValueChanged(sender As Object, e As EventArgs) Handles iiFontSize.ValueChanged
        If FormLoadChk = False Then Exit Sub
        Dim F As Font = txt_Memo.SelectionFont
        If F Is Nothing Then
            F = txt_Memo.Font
        End If
        ' Keeps the selection's family and takes the size from the numeric input.
        Dim fNew As New Font(F.FontFamily, iiFontSize.Value)
        txt_Memo.SelectionFont = fNew
    End Sub

    ''' <summary>
    ''' The four style buttons share this handler. Each toggles its own style bit on the selection:
    ''' it is removed with And Not if present, otherwise added with Or. Example: pressing Bold on
    ''' Bold|Italic text leaves Italic.
    ''' </summary>
    Private Sub btn_Font_B_Click(sender As Object, e As EventArgs) Handles btn_Font_B.Click, btn_Font_I.Click, btn_Font_U.Click, btn_Font_S.Click
        Dim F As Font = txt_Memo.SelectionFont
        If F Is Nothing Then
            F = txt_Memo.Font
        End If

        Dim FS As FontStyle, HasStyle As Boolean = False

        Select Case sender.Name
            Case btn_Font_B.Name
                FS = Drawing.FontStyle.Bold
                If F.Bold Then HasStyle = True
            Case btn_Font_I.Name
                FS = Drawing.FontStyle.Italic
                If F.Italic Then HasStyle = True
            Case btn_Font_U.Name
                FS = Drawing.FontStyle.Underline
                If F.Underline Then HasStyle = True
            Case btn_Font_S.Name
                FS = Drawing.FontStyle.Strikeout
                If F.Strikeout Then HasStyle = True
        End Select
        If F IsNot Nothing AndAlso HasStyle Then
            txt_Memo.SelectionFont = New Font(F, F.Style And Not FS)
        Else
            txt_Memo.SelectionFont = New Font(F, F.Style Or FS)
        End If


        ' Returns focus to the text so the selection stays active for the next change.
        txt_Memo.Focus()
    End Sub

    Private Sub cpbtn_Font_SelectedColorChanged(sender As Object, e As EventArgs) Handles cpbtn_Font.SelectedColorChanged
        If FormLoadChk = False Then Exit Sub
        txt_Memo.SelectionColor = cpbtn_Font.SelectedColor
    End Sub

#End Region

#Region "제목 설정"
    ''' <summary>
    ''' Commits the typed title, closes the title panel through its toggle, and saves straight away
    ''' rather than waiting for focus loss.
    ''' </summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If FormLoadChk = False Then Exit Sub
        lblTitle.Text = TxtTitle.Text
        cmdSet_Click(Me, Nothing)
        FormInfoRead()
        MemoSave("0")
        txt_Memo.Focus()
    End Sub

    ''' <summary>
    ''' Undoes colour previews by restoring both header colours from the last saved snapshot, then
    ''' closes the panel.
    ''' </summary>
    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        If FormLoadChk = False Then Exit Sub
        TxtTitle.Text = lblTitle.Text
        lblTitle.ForeColor = ColorFromArgb_Str(FrmInfo.MemoHeaderForecolor)
        lblTitle.BackColor = ColorFromArgb_Str(FrmInfo.MemoHeaderBackColor)
        PnlTitle.BackColor = ColorFromArgb_Str(FrmInfo.MemoHeaderBackColor)
        Me.Invalidate()

        cmdSet_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Previews the header colour live. It is written only when the next save reads the controls,
    ''' after OK or on focus loss.
    ''' </summary>
    Private Sub cpbtn_memo_SelectedColorChanged(sender As Object, e As EventArgs) Handles cpbtn_memo.SelectedColorChanged
        If FormLoadChk = False Then Exit Sub
        PnlTitle.BackColor = cpbtn_memo.SelectedColor
        lblTitle.BackColor = cpbtn_memo.SelectedColor
        Me.Invalidate()
    End Sub

    Private Sub cpbtn_title_SelectedColorChanged(sender As Object, e As EventArgs) Handles cpbtn_title.SelectedColorChanged
        If FormLoadChk = False Then Exit Sub
        lblTitle.ForeColor = cpbtn_title.SelectedColor
    End Sub
#End Region

#Region "폴드"

    ''' <summary>
    ''' Folding hides the editing controls, shrinks the window to a 250x25 bar and remembers the
    ''' full size. Unfolding restores that size, or 450x350 if either side is under 50, and pulls
    ''' the window back onto the screen.
    ''' </summary>
    Private Sub cmdFold_Click(sender As Object, e As EventArgs) Handles cmdFold.Click
        ' A maximized window would ignore the Size assignments below.
        If Me.WindowState = FormWindowState.Maximized Then Me.WindowState = FormWindowState.Normal
        With FrmInfo
            If cmdFold.Tag = "0" Then       '접을때
                ControlVisible(False)
                ' The Tag changes before the resize, so frmMemo_Resize skips the 250x25 bar and
                ' MemoWidth and MemoHeight keep the full size.
                cmdFold.Tag = "1"
                Me.Size = New Size(250, 25)
                cmdFold.Image = My.Resources.fold_01
                .MemoPreHeight = .MemoHeight
                .MemoPrewidth = .MemoWidth

                If .MemoFoldXpoint <> 0 Then
                    Me.Location = New Point(.MemoFoldXpoint, .MemoFoldYPoint)
                Else
                    .MemoFoldXpoint = Me.Location.X
                    .MemoFoldYPoint = Me.Location.Y
                End If

                ' Both tags are forced to "1" and then toggled, which always leaves both panels
                ' closed and their tags "0".
                cmdFont.Tag = "1" : cmdSet.Tag = "1"
                cmdFont_Click(Me, Nothing) : cmdSet_Click(Me, Nothing)
            Else 'cmdFold.Tag = 1     '펼칠때
                ControlVisible(True)
                ' The Tag is reset before resizing, so frmMemo_Resize records the restored size
                ' into MemoWidth and MemoHeight.
                cmdFold.Tag = "0"
                If .MemoPrewidth < 50 Or .MemoPreHeight < 50 Then
                    Me.Size = New Size(450, 350)
                Else
                    Me.Size = New Size(.MemoPrewidth, .MemoPreHeight)
                End If

                UnFoldPositionChange(.MemoWidth, .MemoHeight)
                cmdFold.Image = My.Resources.fold_00
            End If

            PanelSizeChange(cmdFont.Tag, cmdSet.Tag)
        End With
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Clamps negative coordinates to 0, then shifts the window left or up by any overflow past the
    ''' virtual screen. Example: x 1700 with width 450 on a 1920-wide screen overflows by 230 and
    ''' lands at 1470.
    ''' </summary>
    Private Sub UnFoldPositionChange(Mwidth As Integer, Mheight As Integer)
        Dim scWidth As Integer = SystemInformation.VirtualScreen.Width
        Dim scHeight As Integer = SystemInformation.VirtualScreen.Height
        Dim XP As Integer = Me.Location.X
        Dim YP As Integer = Me.Location.Y

        Dim Xchk As Integer = 0
        Dim Ychk As Integer = 0

        If XP < 0 Then XP = 0
        If YP < 0 Then YP = 0

        If XP + Mwidth > scWidth Then
            Xchk = XP + Mwidth - scWidth
        End If

        If YP + Mheight > scHeight Then
            Ychk = YP + Mheight - scHeight
        End If

        Me.Location = New Point(XP - Xchk, YP - Ychk)
    End Sub

    ''' <summary>
    ''' The title panel is always hidden. The fold and exit buttons are not touched, so the folded
    ''' bar can still unfold or close.
    ''' </summary>
    Private Sub ControlVisible(Gubun As Boolean)
        PnlSet.Visible = False                  '제목설정 창 Visible = False
        txt_Memo.Visible = Gubun                '메모창 Visible Gubun
        cmdAddMemo.Visible = Gubun
        cmdFont.Visible = Gubun
        cmdSet.Visible = Gubun
        cmdTopMost.Visible = Gubun
    End Sub
#End Region

#Region "포커스 이동시 저장"
    ''' <summary>
    ''' Autosave when the window loses focus, but only after load, not while closing, and only if
    ''' something differs from the snapshot.
    ''' </summary>
    Private Sub frmMemo_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        If FormLoadChk = False Then Exit Sub
        If FormClose = True Then Exit Sub

        If MemoChangeChk() Then
            FormInfoRead()
            MemoSave("0")
        End If
    End Sub

    ''' <summary>
    ''' Any difference in title, text, RTF, size, header colours, pin, fold or position counts as a
    ''' change. While folded, the pre-fold size is what gets compared.
    ''' </summary>
    Private Function MemoChangeChk() As Boolean
        With FrmInfo
            Dim TopMostChk As Boolean = If(cmdTopMost.Tag = "0", False, True)
            Dim FoldChk As Boolean = If(cmdFold.Tag = "0", False, True)

            Dim WidthChk, HeightChk As String
            If cmdFold.Tag = "0" Then
                WidthChk = .MemoWidth
                HeightChk = .MemoHeight
            Else
                WidthChk = .MemoPrewidth
                HeightChk = .MemoPreHeight
            End If

            If .MemoTitle <> lblTitle.Text Or
                .MemoText <> txt_Memo.Text Or
                .MemoRtf <> txt_Memo.Rtf Or
                WidthChk <> Me.Width Or
                HeightChk <> Me.Height Or
                .MemoHeaderBackColor <> RGBColorRead(PnlTitle.BackColor) Or
                .MemoHeaderForecolor <> RGBColorRead(lblTitle.ForeColor) Or
                .MemoOntop <> TopMostChk Or
                .Memofold <> FoldChk Or
                .MemoXpoint <> Me.Location.X Or
                .MemoYpoint <> Me.Location.Y Then
                Return True
            Else
                Return False
            End If
        End With
    End Function
#End Region

#Region "저장"

    ''' <summary>
    ''' Escapes a value for use inside single quotes. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlValue(Value As String) As String
        Return MySqlHelper.EscapeString(If(Value, ""))
    End Function

    ''' <summary>
    ''' DCGubun is written to me_dc. "1" stamps the deletion date columns, and any other value
    ''' stamps the update columns. Load uses "0", exit uses "2", and MemoSetRead skips rows whose
    ''' me_dc is '1'.
    ''' </summary>
    Private Sub MemoSave(DCGubun As String)
        ' Without a connection nothing is saved.
        If myCon Is Nothing Then Exit Sub
        With FrmInfo
            Dim TopMostChk As String = If(.MemoOntop = False, "0", "1")
            Dim FoldChk As String = If(.Memofold = False, "0", "1")

            Dim UpdateDateName As String = ""
            Dim UpdateDateName_P As String = ""

            Dim WidthChk, HeightChk As String
            If cmdFold.Tag = "0" Then
                WidthChk = .MemoWidth
                HeightChk = .MemoHeight
            Else
                WidthChk = .MemoPrewidth
                HeightChk = .MemoPreHeight
            End If

            Select Case DCGubun
                Case "1"           '삭제 update
                    UpdateDateName = "me_dcdate"
                    UpdateDateName_P = "mep_dcdate"

                Case Else '수정  update
                    UpdateDateName = "me_update"
                    UpdateDateName_P = "mep_update"

            End Select

            ' The RTF is encoded as code page 949 and compressed. The bytes go to byteToBlobField
            ' with the statement, filling its ? placeholder.
            Dim bytesubData() As Byte = Encoding.GetEncoding(949).GetBytes(.MemoRtf)
            bytesubData = CompressByte(bytesubData)
            Dim Memo_Str As String = String.Format("UPDATE memo SET                     
                    me_title = '{0}', 
                    me_memo = '{1}',          
                    me_rtf = ?, 
                    me_headerbackcolor = '{2}', 
                    me_headerforecolor = '{3}',             
                    me_height = '{4}',
                    me_width = '{5}',
                    me_ontop = '{6}',
                    me_minimal = '{7}', 
                    me_dc = '{8}', 
                    {9} = DATE_FORMAT(Now(),'%Y%m%d%H%i%s') 
                    WHERE me_auto = '{10}' ",
                                                    SqlValue(.MemoTitle), SqlStr(.MemoText, 0), .MemoHeaderBackColor, .MemoHeaderForecolor, HeightChk, WidthChk, TopMostChk, FoldChk, DCGubun, UpdateDateName, .MemoAuto)
            byteToBlobField(myCon, Memo_Str, bytesubData, WSREC.DBDir)


            ' Updates only this computer's position row. Without one, no position is stored.
            Dim MemoPosition_Str As String = String.Format("UPDATE memoposition SET                    
                    mep_xpoint = '{0}', 
                    mep_ypoint = '{1}',
                    mep_foldxpoint = '{2}', 
                    mep_foldypoint = '{3}',
                   {4} = DATE_FORMAT(Now(),'%Y%m%d%H%i%s')
                   WHERE mep_meauto = '{5}' AND mep_computername = '{6}' ",
                   .MemoXpoint, .MemoYpoint, .MemoFoldXpoint, .MemoFoldYPoint, UpdateDateName_P, .MemoAuto, SqlValue(COMNAME))
            My_EXECUTE(myCon, MemoPosition_Str, WSREC.DBDir)
            ' Refreshes the memo list window, if open, so it shows the saved state.
            If frmMemolist.f IsNot Nothing Then frmMemolist.f.cmdRefresh.PerformClick()
        End With
    End Sub
#End Region

#Region "새로운 메모생성"

    Private Sub cmdAddMemo_Click(sender As Object, e As EventArgs) Handles cmdAddMemo.Click
        ' The new memo inherits the user and the current header colour.
        NewMemoCreate(FrmInfo.Userid, PnlTitle.BackColor)
    End Sub
#End Region

#Region "창 닫기"

    ''' <summary>
    ''' While unfolded, MemoWidth and MemoHeight track every resize, which is what the fold code
    ''' copies as the pre-fold size. A repaint keeps the drawn frame on the new edges.
    ''' </summary>
    Private Sub frmMemo_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If FormLoadChk = False Then Exit Sub

        Me.Invalidate()

        If cmdFold.Tag = "1" Then Exit Sub

        With FrmInfo
            If Me.Width <> .MemoWidth Then
                .MemoWidth = Me.Width
            End If

            If Me.Height <> .MemoHeight Then
                .MemoHeight = Me.Height
            End If
        End With

    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' Set first, so a Deactivate raised while closing does not save a second time.
        FormClose = True
        FormInfoRead()
        ' A memo with no title and no text is removed outright instead of being saved.
        If lblTitle.Text = "" And txt_Memo.Text = "" Then
            MemoCompleteDelete(FrmInfo.MemoAuto, FrmInfo.Userid)
            If frmMemolist.f IsNot Nothing Then frmMemolist.f.cmdRefresh.PerformClick()
        Else
            MemoSave("2")
        End If


        Me.Close()
    End Sub

    Private Sub frmMemo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Covers closes that do not go through cmdExit.
        FormClose = True
    End Sub

    Private Sub TxtTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtTitle.KeyDown
        ' Enter in the title box commits it just like the OK button.
        If e.KeyCode = Keys.Enter Then
            BtnOk_Click(Me, Nothing)
        End If
    End Sub

#End Region

#End Region

End Class
