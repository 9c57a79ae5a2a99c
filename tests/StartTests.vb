Imports pelnodexModCommon.modCommon
Imports Xunit

Public Class StartTests
    Inherits MemoTest

    <Fact>
    Public Sub StartOpensTheListAndTheShownMemosWhereTheSettingAllows()
        User = "starttest"
        ' Rows left from earlier runs are cleared so the counts below depend only on this test.
        Query("DELETE FROM memo WHERE me_userid = @p0", User)
        Query("DELETE FROM baselist WHERE bl_code = @p0", User)
        Dim shown = MakeMemo("shown")
        MakeMemo("hidden", "2")

        Dim list = pelvoZo.My.MyApplication.StartMemoList()
        Assert.Equal(User, list.Userid)
        Assert.Equal(Environment.MachineName, COMNAME)
        ' Only the memo made without the extra "2" argument is expected to open at start.
        Assert.Equal({shown}, OpenAutos())
        list.Show()
        ' Both memos still appear as rows in the list.
        Assert.Equal(2, list.SprMemolist.Sheets(0).RowCount)
        ' The open forms are closed before the second start.
        Dispose()

        Query("UPDATE baselist SET bl_etc1 = 'Y', bl_user = 'another pc' WHERE bl_code = @p0", User)
        pelvoZo.My.MyApplication.StartMemoList()
        ' With bl_etc1 'Y' but bl_user naming another computer, starting opens no memos.
        Assert.Empty(OpenMemos())
    End Sub

    <Fact>
    Public Sub MemoSettingReadCreatesTheRowAndAnswersByValueAndComputer()
        Dim code = "unchanged"
        Assert.True(MemoSettingRead(User, code))
        Assert.Equal("unchanged", code)
        ' The first read creates the baselist row with 'N', returns True and leaves code
        ' untouched.
        Assert.Equal("N", Scalar("SELECT bl_etc1 FROM baselist WHERE bl_code = @p0", User))

        Assert.True(MemoSettingRead(User, code))
        Assert.Equal("N", code)
        Query("UPDATE baselist SET bl_etc1 = 'Y', bl_user = @p0 WHERE bl_code = @p1", COMNAME, User)
        Assert.True(MemoSettingRead(User))
        Query("UPDATE baselist SET bl_user = 'another pc' WHERE bl_code = @p0", User)
        ' bl_etc1 'Y' gives True only while bl_user matches COMNAME, and code still receives 'Y'.
        Assert.False(MemoSettingRead(User, code))
        Assert.Equal("Y", code)
    End Sub
End Class
