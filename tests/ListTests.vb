Imports pelnodexModCommon.modCommon
Imports Xunit

Public Class ListTests
    Inherits MemoTest

    ''' <summary>
    ''' Builds three memos in states "0", "2" and "1" with rising stamps; the list must hold only
    ''' the first two, newest stamp first. So row 0 is the hidden memo and row 1 is the shown one.
    ''' Column 0's Tag is False for hidden and True for shown, and column 0 holds an Image. A
    ''' 60-character title comes back cut to 50, and its " text" body is cut to 50 as well.
    ''' </summary>
    <Fact>
    Public Sub ListShowsMemosOutsideTheTrashLatestFirstWithStateAndCutText()
        Dim shown = MakeMemo(New String("가"c, 60), "0", "20200101000000")
        Dim hidden = MakeMemo("hidden", "2", "20210101000000")
        MakeMemo("trashed", "1", "20220101000000")
        Dim list = OpenList()
        Dim sv = list.SprMemolist.Sheets(0)

        Assert.Equal({hidden, shown}, Rows(list))
        Assert.Equal(False, sv.Cells(0, 0).Tag)
        Assert.Equal(True, sv.Cells(1, 0).Tag)
        Assert.IsAssignableFrom(Of Image)(sv.Cells(0, 0).Value)
        Assert.Equal(New String("가"c, 50), sv.Cells(1, 2).Value)
        Assert.Equal(50, CStr(sv.Cells(1, 3).Value).Length)
    End Sub

    ''' <summary>
    ''' The button must write the memo row with this test's user id and one memoposition row for
    ''' this computer. It must also open exactly one memo window and list that memo as the only row.
    ''' </summary>
    <Fact>
    Public Sub NewMemoButtonAddsBothRowsAndOpensTheMemo()
        Dim list = OpenList()
        list.cmdNewMemo.PerformClick()

        Dim auto = OpenMemos().Single().FrmInfo.MemoAuto
        Assert.Equal(User, MemoField(auto, "me_userid"))
        ' MySQL's COUNT(*) comes back as a 64-bit integer, so the expected value is 1L and not 1.
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM memoposition WHERE mep_meauto = @p0 AND mep_computername = @p1", auto, COMNAME))
        Assert.Equal({auto}, Rows(list))
    End Sub

    ''' <summary>
    ''' Ticking ChkGubun switches the list to state "1" rows. It also swaps the menu: tsmBokwon and
    ''' tsmDelete show, and the show, hide, trash and position items go. Unticking reverses both.
    ''' </summary>
    <Fact>
    Public Sub TrashViewListsOnlyTrashAndOffersRestoreAndEmpty()
        MakeMemo("kept")
        Dim trashed = MakeMemo("trashed", "1")
        Dim list = OpenList()
        list.ChkGubun.Checked = True

        Assert.Equal({trashed}, Rows(list))
        Assert.True(list.tsmBokwon.Available And list.tsmDelete.Available)
        Assert.False(list.tsmShow.Available Or list.tsmHide.Available Or list.tsmDC.Available Or list.tsmPositionClear.Available)
        list.ChkGubun.Checked = False
        Assert.Single(Rows(list))
        Assert.True(list.tsmShow.Available And Not list.tsmBokwon.Available)
    End Sub

    <Fact>
    Public Sub DoubleClickOnHiddenMemoShowsItOnlyOnce()
        ' A double click arrives through OnCellMouseDoubleClick with a click count of 2. On a
        ' hidden memo it must open one window and set me_dc to "0". A following tsmShow must not
        ' open a second window for the same memo.
        Dim auto = MakeMemo("hidden", "2")
        Dim list = OpenList()
        ClickCell(list, 0, 2, MouseButtons.Left, twice:=True)

        Assert.Equal({auto}, OpenAutos())
        Assert.Equal("0", MemoField(auto, "me_dc"))
        list.tsmShow.PerformClick()
        Assert.Single(OpenMemos())
    End Sub

    <Fact>
    Public Sub DoubleClickOnShownMemoHidesIt()
        Dim auto = MakeMemo("shown")
        Dim list = OpenList()
        ' The memo is shown but no window is open, so tsmHide must leave me_dc at "0". Only a
        ' double click on a memo whose window PreMemoLoad opened hides it. That sets "2" in both
        ' memo and memoposition, closes the window and flips the row's Tag to False.
        list.tsmHide.PerformClick()
        Assert.Equal("0", MemoField(auto, "me_dc"))

        PreMemoLoad(auto, User)
        ClickCell(list, 0, 2, MouseButtons.Left, twice:=True)
        Assert.Empty(OpenMemos())
        Assert.Equal("2", MemoField(auto, "me_dc"))
        Assert.Equal("2", Scalar("SELECT mep_dc FROM memoposition WHERE mep_meauto = @p0", auto))
        Assert.Equal(False, list.SprMemolist.Sheets(0).Cells(0, 0).Tag)
    End Sub

    <Fact>
    Public Sub TrashAsksFirstThenTrashesAndClosesTheWindow()
        Dim auto = MakeMemo("memo")
        Dim list = OpenList()
        PreMemoLoad(auto, User)

        ' Answer fails the test unless a modal box appears. Here the Delete key must ask first,
        ' and Cancel must leave the memo in state "0" with its window open.
        Answer(DialogResult.Cancel, Sub() Key(Grid(list), Keys.Delete))
        Assert.Equal("0", MemoField(auto, "me_dc"))
        Assert.Single(OpenMemos())

        ' After OK the memo is trashed: me_dc and mep_dc become "1" and me_dcdate holds a 14-digit
        ' stamp. The window closes and the row leaves the normal view.
        Answer(DialogResult.OK, Sub() list.tsmDC.PerformClick())
        Assert.Equal("1", MemoField(auto, "me_dc"))
        Assert.Matches("^\d{14}$", MemoField(auto, "me_dcdate"))
        Assert.Equal("1", Scalar("SELECT mep_dc FROM memoposition WHERE mep_meauto = @p0", auto))
        Assert.Empty(OpenMemos())
        Assert.Empty(Rows(list))
    End Sub

    <Fact>
    Public Sub RestoringABlockRestoresExactlyTheSelectedMemos()
        ' Stamps end in 9 - i, so memo0 gets ...09 and memo4 gets ...05. Newest-first order
        ' therefore puts the autos in the same order as the rows.
        Dim autos = Enumerable.Range(0, 5).Select(Function(i) MakeMemo("memo" & i, "1", "2020010100000" & (9 - i))).ToArray()
        Dim list = OpenList()
        list.ChkGubun.Checked = True
        Assert.Equal(autos, Rows(list))

        ' Rows 1, 3 and 4 are not one contiguous block. Restoring them must open exactly those
        ' three memos and leave rows 0 and 2 in the trash view.
        SelectRows(list, 1, 3, 4)
        list.tsmBokwon.PerformClick()

        Assert.Equal({autos(1), autos(3), autos(4)}, OpenAutos())
        Assert.Equal({autos(0), autos(2)}, Rows(list))
        Assert.Equal("0", MemoField(autos(3), "me_dc"))
    End Sub

    <Fact>
    Public Sub EmptyAsksFirstThenDeletesTheRows()
        Dim auto = MakeMemo("trashed", "1")
        Dim list = OpenList()
        list.ChkGubun.Checked = True

        ' In the trash view the Delete key asks, and OK removes the memo row and its memoposition
        ' row outright, not only the list row.
        Answer(DialogResult.OK, Sub() Key(Grid(list), Keys.Delete))
        Assert.Null(MemoField(auto, "me_auto"))
        Assert.Null(Scalar("SELECT mep_meauto FROM memoposition WHERE mep_meauto = @p0", auto))
        Assert.Empty(Rows(list))
    End Sub

    <Fact>
    Public Sub ResetPositionCentresThisComputersPointAndReopens()
        Dim auto = MakeMemo("memo")
        ' The positions are stored as text, which is why the later check compares against
        ' centre.X.ToString().
        Query("UPDATE memoposition SET mep_xpoint = '5', mep_ypoint = '6' WHERE mep_meauto = @p0", auto)
        Dim list = OpenList()
        list.tsmPositionClear.PerformClick()

        Dim memo = OpenMemos().Single()
        ' The expected point halves the primary screen's size and the list window's size and
        ' rounds with CInt. The stored x coordinate must match it.
        Dim centre As New Point(CInt(Screen.PrimaryScreen.Bounds.Width / 2 - list.Width / 2), CInt(Screen.PrimaryScreen.Bounds.Height / 2 - list.Height / 2))
        Assert.Equal(centre, memo.Location)
        Assert.Equal(centre.X.ToString(), Scalar("SELECT mep_xpoint FROM memoposition WHERE mep_meauto = @p0", auto))
    End Sub

    <Fact>
    Public Sub BlockOperationsTakeEveryRowAndRightClickKeepsTheBlock()
        Dim autos = Enumerable.Range(0, 3).Select(Function(i) MakeMemo("memo" & i, "2", "2020010100000" & (9 - i))).ToArray()
        Dim list = OpenList()
        SelectRows(list, 0, 2)
        ' A right click on row 2, which is already selected, must not collapse the two-row
        ' selection. CmsMenu.Close dismisses the context menu the click opens.
        ClickCell(list, 2, 2, MouseButtons.Right)
        list.CmsMenu.Close()
        Assert.Equal(2, list.SprMemolist.Sheets(0).SelectionCount)

        list.tsmShow.PerformClick()
        Assert.Equal({autos(0), autos(2)}, OpenAutos())

        SelectRows(list, 0)
        ' A right click on row 1, outside the current one-row selection, must move the active row
        ' to the clicked row.
        ClickCell(list, 1, 2, MouseButtons.Right)
        list.CmsMenu.Close()
        Assert.Equal(1, list.SprMemolist.Sheets(0).ActiveRowIndex)
    End Sub

    <Fact>
    Public Sub HeaderClickSortsByThatColumnAndAgainReverses()
        MakeMemo("b")
        ' "a" is the only memo in state "2". Its Tag False follows the memo to row 0 after an
        ' ascending sort and to row 2 after the second click reverses the order.
        MakeMemo("a", "2")
        MakeMemo("c")
        Dim list = OpenList()
        Dim sv = list.SprMemolist.Sheets(0)
        Dim titles = Function() Enumerable.Range(0, 3).Select(Function(r) CStr(sv.Cells(r, 2).Value)).ToArray()

        ClickCell(list, -1, 2, MouseButtons.Left)
        Assert.Equal({"a", "b", "c"}, titles())
        Assert.Equal(False, sv.Cells(0, 0).Tag)
        ClickCell(list, -1, 2, MouseButtons.Left)
        Assert.Equal({"c", "b", "a"}, titles())
        Assert.Equal(False, sv.Cells(2, 0).Tag)
    End Sub

    <Fact>
    Public Sub HeaderRightClickShowsSearchBoxAndEnterJumpsToFirstMatch()
        ' Falling stamps keep the rows in apple, banana, cherry order. The title search box must
        ' sit 22 pixels right of the grid's left edge and be 200 pixels wide.
        Dim autos = {MakeMemo("apple", "0", "20200101000003"), MakeMemo("banana", "0", "20200101000002"), MakeMemo("cherry", "0", "20200101000001")}
        Dim list = OpenList()
        Dim sv = list.SprMemolist.Sheets(0)
        Assert.Equal(list.SprMemolist.Left + 22, list.TxtTitleSearch.Left)
        Assert.Equal(200, list.TxtTitleSearch.Width)

        ClickCell(list, -1, 2, MouseButtons.Right)
        Assert.True(list.TxtTitleSearch.Visible)
        Assert.False(list.TxtTextSearch.Visible)
        list.TxtTitleSearch.Text = "nan"
        ' Enter in the title box must jump to the first title containing "nan", which is banana in
        ' row 1, and then hide the box.
        Key(list.TxtTitleSearch, Keys.Enter)
        Assert.Equal(1, sv.ActiveRowIndex)
        Assert.False(list.TxtTitleSearch.Visible)

        ' A text search with no match must leave the active row and the single selection as the
        ' title search left them.
        ClickCell(list, -1, 3, MouseButtons.Right)
        list.TxtTextSearch.Text = "nothing like it"
        Key(list.TxtTextSearch, Keys.Enter)
        Assert.Equal(1, sv.ActiveRowIndex)
        Assert.Equal(1, sv.SelectionCount)
    End Sub

    <Fact>
    Public Sub PopupSettingIsSavedAndReadBack()
        Dim list = OpenList()
        list.cmdSetting.PerformClick()
        Assert.True(list.PnlSetting.Visible)
        list.ChkSet.Checked = True
        ' The assertions show the stored flag running opposite to the check box. Ticking writes
        ' "N" with an empty bl_user, and unticking writes "Y" with this computer's name. A
        ' reopened list reads the box back either way.
        Dim row = Query("SELECT bl_etc1, bl_user FROM baselist WHERE bl_code = @p0", User).Rows(0)
        Assert.Equal({"N", ""}, {row(0), row(1)})
        ' Leaving the check box must hide the setting panel.
        Raise(list.ChkSet, "OnLeave", EventArgs.Empty)
        Assert.False(list.PnlSetting.Visible)
        list.Close()

        list = OpenList()
        Assert.True(list.ChkSet.Checked)
        list.ChkSet.Checked = False
        row = Query("SELECT bl_etc1, bl_user FROM baselist WHERE bl_code = @p0", User).Rows(0)
        Assert.Equal({"Y", COMNAME}, {row(0), row(1)})
        list.Close()
        Assert.False(OpenList().ChkSet.Checked)
    End Sub

    <Fact>
    Public Sub EveryMemoSaveRefreshesAnOpenList()
        ' Saving a memo on deactivation must show up at once in a list that is already open, with
        ' no reload by the test.
        Dim auto = MakeMemo("old")
        Dim list = OpenList()
        PreMemoLoad(auto, User)
        Dim memo = OpenMemos().Single()
        memo.lblTitle.Text = "new"
        Deactivate(memo)

        Assert.Equal("new", list.SprMemolist.Sheets(0).Cells(0, 2).Value)
    End Sub

    <Fact>
    Public Sub ExitButtonClosesTheList()
        Dim list = OpenList()
        ' After cmdExit the list window is gone from OpenForms and its Tag is Nothing.
        list.cmdExit.PerformClick()

        Assert.Empty(Application.OpenForms.OfType(Of frmMemolist)())
        Assert.Null(list.Tag)
    End Sub
End Class
