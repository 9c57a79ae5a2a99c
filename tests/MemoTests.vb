Imports pelnodexModCommon.modCommon
Imports Xunit

Public Class MemoTests
    Inherits MemoTest

    ''' <summary>
    ''' NewMemoCreate opens a window, and the newest open memo is taken as the one it made.
    ''' </summary>
    Private Function NewMemo() As frmMemo
        NewMemoCreate(User)
        Return OpenMemos().Last()
    End Function

    <Fact>
    Public Sub OpeningAMemoRestoresWhatWasSaved()
        Dim memo = NewMemo()
        Dim auto = memo.FrmInfo.MemoAuto
        memo.lblTitle.Text = "제목 'x' ?"
        memo.txt_Memo.Text = "굵은 글씨 {?}" & vbLf & "둘째 줄"
        memo.txt_Memo.Select(0, 2)
        memo.txt_Memo.SelectionFont = New Font(memo.txt_Memo.Font, FontStyle.Bold)
        memo.PnlTitle.BackColor = Color.FromArgb(10, 20, 30)
        memo.lblTitle.ForeColor = Color.FromArgb(200, 100, 50)
        memo.Size = New Size(300, 200)
        Deactivate(memo)
        memo.Close()
        Query("UPDATE memo SET me_ontop = '1' WHERE me_auto = @p0", auto)

        PreMemoLoad(auto, User)
        memo = OpenMemos().Single()
        Assert.Equal("제목 'x' ?", memo.lblTitle.Text)
        Assert.Equal("굵은 글씨 {?}" & vbLf & "둘째 줄", memo.txt_Memo.Text)
        memo.txt_Memo.Select(0, 2)
        Assert.True(memo.txt_Memo.SelectionFont.Bold)
        memo.txt_Memo.Select(3, 2)
        Assert.False(memo.txt_Memo.SelectionFont.Bold)
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), memo.PnlTitle.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(200, 100, 50).ToArgb(), memo.lblTitle.ForeColor.ToArgb())
        Assert.Equal(New Size(300, 200), memo.Size)
        Assert.True(memo.TopMost)
        Assert.Equal(auto, memo.Tag)
        memo.Close()

        ' A memo in state "1" must not open through PreMemoLoad, and its row must keep its state
        ' and title.
        Query("UPDATE memo SET me_dc = '1' WHERE me_auto = @p0", auto)
        PreMemoLoad(auto, User)
        Assert.Empty(OpenMemos())
        Assert.Equal("1", MemoField(auto, "me_dc"))
        Assert.Equal("제목 'x' ?", MemoField(auto, "me_title"))
    End Sub

    <Fact>
    Public Sub PositionIsCentredTheFirstTimeAndKeptWhenBeyondTheScreen()
        Dim auto = MakeMemo("memo")
        ' A fresh computer name has no memoposition row, so the first load must centre the memo.
        ' The range allows one pixel of rounding. The chosen x is stored for that name.
        COMNAME = "other" & User
        PreMemoLoad(auto, User)
        Dim memo = OpenMemos().Single()
        Dim centre = New Point((Screen.PrimaryScreen.Bounds.Width - memo.Width) \ 2, (Screen.PrimaryScreen.Bounds.Height - memo.Height) \ 2)
        Assert.InRange(memo.Left, centre.X - 1, centre.X + 1)
        Assert.Equal(memo.Left.ToString(), Scalar("SELECT mep_xpoint FROM memoposition WHERE mep_meauto = @p0 AND mep_computername = @p1", auto, COMNAME))
        memo.Close()

        Query("UPDATE memoposition SET mep_xpoint = '20', mep_ypoint = '30' WHERE mep_meauto = @p0", auto)
        PreMemoLoad(auto, User)
        Assert.Equal(New Point(20, 30), OpenMemos().Single().Location)
        OpenMemos().Single().Close()

        ' A saved x of 99999 lies off the screen and must not be used as the window's left edge.
        Query("UPDATE memoposition SET mep_xpoint = '99999' WHERE mep_meauto = @p0", auto)
        PreMemoLoad(auto, User)
        Assert.NotEqual(99999, OpenMemos().Single().Left)
    End Sub

    <Fact>
    Public Sub PlusButtonMakesANewMemoInThatMemosHeaderColour()
        Dim memo = NewMemo()
        ' The header colour is stored as "R,G,B" text, so (1, 2, 3) is saved as "1,2,3" for the
        ' new memo.
        memo.PnlTitle.BackColor = Color.FromArgb(1, 2, 3)
        memo.cmdAddMemo.PerformClick()

        Dim added = OpenMemos().Last()
        Assert.NotEqual(memo.FrmInfo.MemoAuto, added.FrmInfo.MemoAuto)
        Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), added.PnlTitle.BackColor.ToArgb())
        Assert.Equal("1,2,3", MemoField(added.FrmInfo.MemoAuto, "me_headerbackcolor"))
    End Sub

    <Fact>
    Public Sub PinTogglesOnTopAndIsSaved()
        Dim memo = NewMemo()
        ' Each click toggles TopMost, and only the deactivation that follows writes me_ontop as
        ' "1" or "0".
        memo.cmdTopMost.PerformClick()
        Assert.True(memo.TopMost)
        Deactivate(memo)
        Assert.Equal("1", MemoField(memo.FrmInfo.MemoAuto, "me_ontop"))

        memo.cmdTopMost.PerformClick()
        Assert.False(memo.TopMost)
        Deactivate(memo)
        Assert.Equal("0", MemoField(memo.FrmInfo.MemoAuto, "me_ontop"))
    End Sub

    <Fact>
    Public Sub FontBarFormatsTheSelectedText()
        Dim memo = NewMemo()
        Dim box = memo.txt_Memo
        memo.cmdFont.PerformClick()
        Assert.True(memo.PnlFont.Visible)
        box.Text = "abc def"
        box.Select(0, 3)

        memo.btn_Font_B.PerformClick()
        memo.btn_Font_I.PerformClick()
        box.Select(0, 3)
        Assert.True(box.SelectionFont.Bold And box.SelectionFont.Italic)
        memo.btn_Font_B.PerformClick()
        box.Select(0, 3)
        Assert.False(box.SelectionFont.Bold)
        Assert.True(box.SelectionFont.Italic)

        memo.iiFontSize.Value = 20
        Assert.Equal(20.0F, box.SelectionFont.Size)
        Dim family = memo.cmbFontStyle.Items.Cast(Of String)().Last()
        memo.cmbFontStyle.SelectedItem = family
        Assert.Equal(family, box.SelectionFont.Name)
        memo.cpbtn_Font.SelectedColor = Color.Red
        Assert.Equal(Color.Red.ToArgb(), box.SelectionColor.ToArgb())
        box.Select(4, 3)
        Assert.False(box.SelectionFont.Italic)
    End Sub

    <Fact>
    Public Sub TitlePanelSavesTheTitleAndCancelRestoresColours()
        Dim memo = NewMemo()
        memo.cmdSet.PerformClick()
        Assert.True(memo.PnlSet.Visible)
        memo.TxtTitle.Text = "새 제목"
        ' Enter in the title box saves the title at once and closes the panel. BtnCancel must put
        ' back the header colour taken before and a black title colour. BtnOk must save blue as
        ' "0,0,255".
        Key(memo.TxtTitle, Keys.Enter)
        Assert.Equal("새 제목", memo.lblTitle.Text)
        Assert.Equal("새 제목", MemoField(memo.FrmInfo.MemoAuto, "me_title"))
        Assert.False(memo.PnlSet.Visible)

        Dim header = memo.PnlTitle.BackColor
        memo.cmdSet.PerformClick()
        memo.cpbtn_memo.SelectedColor = Color.Blue
        memo.cpbtn_title.SelectedColor = Color.Red
        Assert.Equal(Color.Blue, memo.PnlTitle.BackColor)
        Assert.Equal(Color.Red, memo.lblTitle.ForeColor)
        memo.BtnCancel.PerformClick()
        Assert.Equal(header.ToArgb(), memo.PnlTitle.BackColor.ToArgb())
        Assert.Equal(Color.Black.ToArgb(), memo.lblTitle.ForeColor.ToArgb())

        memo.cmdSet.PerformClick()
        memo.cpbtn_memo.SelectedColor = Color.Blue
        memo.BtnOk.PerformClick()
        Assert.Equal("0,0,255", MemoField(memo.FrmInfo.MemoAuto, "me_headerbackcolor"))
    End Sub

    <Fact>
    Public Sub FoldToABarAndUnfoldToTheSavedSizeKeepingTheFoldPosition()
        Dim memo = NewMemo()
        memo.Size = New Size(400, 300)
        ' Folding shrinks the window to a 250 by 25 bar and hides the text. The next save writes
        ' me_minimal "1" but keeps the unfolded width of 400.
        memo.cmdFold.PerformClick()
        Assert.Equal(New Size(250, 25), memo.Size)
        Assert.False(memo.txt_Memo.Visible)
        Deactivate(memo)
        Assert.Equal("1", MemoField(memo.FrmInfo.MemoAuto, "me_minimal"))
        Assert.Equal(400, MemoField(memo.FrmInfo.MemoAuto, "me_width"))

        ' Dragging the folded bar by (20, 5) sets the point a later fold must return to. A double
        ' click on the title unfolds to 400 by 300, and folding after a move to (5, 5) jumps back
        ' to that point.
        Raise(memo.lblTitle, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(memo.lblTitle, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 30, 15, 0))
        Dim foldPoint = memo.Location
        Raise(memo.lblTitle, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal(New Size(400, 300), memo.Size)
        Assert.True(memo.txt_Memo.Visible)

        memo.Location = New Point(5, 5)
        memo.cmdFold.PerformClick()
        Assert.Equal(foldPoint, memo.Location)
    End Sub

    <Fact>
    Public Sub TitleBarDragMovesAndEdgesAnswerResizeHitTests()
        Dim memo = NewMemo()
        Dim start = memo.Location
        ' The press is at (10, 10) and the move at (40, 30), so the window must shift by (30, 20).
        Raise(memo.lblTitle, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(memo.lblTitle, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 30, 0))
        Assert.Equal(New Point(start.X + 30, start.Y + 20), memo.Location)

        Dim hitTest = Function(p As Point)
                          Dim screen = memo.PointToScreen(p)
                          ' The hit test goes straight to WndProc as WM_NCHITTEST, with screen y
                          ' in the high 16 bits and x in the low bits. The corner must answer
                          ' HTBOTTOMRIGHT, the left edge HTLEFT and the top edge HTTOP.
                          Dim m = Message.Create(memo.Handle, &H84, IntPtr.Zero, New IntPtr((screen.Y << 16) Or screen.X))
                          Dim args As Object() = {m}
                          GetType(frmMemo).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(memo, args)
                          Return CType(args(0), Message).Result.ToInt32()
                      End Function
        Assert.Equal(&H11, hitTest(New Point(memo.Width - 2, memo.Height - 2)))
        Assert.Equal(&HA, hitTest(New Point(1, memo.Height \ 2)))
        Assert.Equal(&HC, hitTest(New Point(memo.Width \ 2, 1)))
    End Sub

    <Fact>
    Public Sub DeactivationSavesOnlyWhenSomethingDiffers()
        Dim memo = NewMemo()
        Dim auto = memo.FrmInfo.MemoAuto
        memo.txt_Memo.Text = "changed"
        Deactivate(memo)
        Assert.Equal("changed", MemoField(auto, "me_memo"))

        ' After the outside write the window's text still equals what it last saved. The second
        ' deactivation must therefore write nothing, and the outside value must stay.
        Query("UPDATE memo SET me_memo = 'written elsewhere' WHERE me_auto = @p0", auto)
        Deactivate(memo)
        Assert.Equal("written elsewhere", MemoField(auto, "me_memo"))
    End Sub

    <Fact>
    Public Sub CloseDeletesAnEmptyMemoAndHidesAnyOther()
        Dim empty = NewMemo()
        ' Closing an empty memo deletes both its rows. Closing one with text closes the window,
        ' sets state "2" and keeps the text.
        empty.cmdExit.PerformClick()
        Assert.Null(MemoField(empty.FrmInfo.MemoAuto, "me_auto"))
        Assert.Null(Scalar("SELECT mep_meauto FROM memoposition WHERE mep_meauto = @p0", empty.FrmInfo.MemoAuto))

        Dim memo = NewMemo()
        memo.txt_Memo.Text = "keep"
        memo.cmdExit.PerformClick()
        Assert.Empty(OpenMemos())
        Assert.Equal("2", MemoField(memo.FrmInfo.MemoAuto, "me_dc"))
        Assert.Equal("keep", MemoField(memo.FrmInfo.MemoAuto, "me_memo"))
    End Sub
End Class
