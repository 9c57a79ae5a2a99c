Imports pelnodexModCommon.modCommon
Imports Xunit

Public Class ModuleTests
    Inherits MemoTest

    <Fact>
    Public Sub CompressionRoundTripsAndShrinksRepeatedText()
        ' Two hundred copies of one phrase make highly repetitive input, so the packed form must
        ' come out under a quarter of the original length.
        Dim bytes = Text.Encoding.GetEncoding(949).GetBytes(String.Concat(Enumerable.Repeat("메모 memo ", 200)))
        Dim packed = CompressByte(bytes)
        Assert.True(packed.Length < bytes.Length \ 4)
        ' The packed array is passed as an Object, and decompressing it must give back the exact
        ' original bytes.
        Assert.Equal(bytes, DecompressByte_FromByte(CObj(packed)))
    End Sub

    <Fact>
    Public Sub ColourStringReadsWhatRGBColorReadWrites()
        Dim c = Color.FromArgb(255, 128, 0)
        Assert.Equal("255,128,0", RGBColorRead(c))
        ' The string form is comma-separated red, green and blue, and parsing it back must give
        ' the same ARGB value.
        Assert.Equal(c.ToArgb(), ColorFromArgb_Str(RGBColorRead(c)).ToArgb())
    End Sub

    <Fact>
    Public Sub ExecuteHandsBackTheNewIdAndBlobBindsBesideAQuestionMarkInText()
        Dim auto As Integer
        My_EXECUTE(myCon, "INSERT INTO memo (me_userid) VALUES ('moduletest')", WSREC.DBDir, auto)
        ' The test expects My_EXECUTE to write the new row's me_auto into auto.
        Assert.Equal(CLng(auto), Scalar("SELECT MAX(me_auto) FROM memo WHERE me_userid = 'moduletest'"))

        Dim blob As Byte() = {0, 63, 39, 255}
        ' The text literal holds its own question mark and apostrophe, so only the unquoted ? may
        ' bind the blob, and the apostrophe must survive SqlStr.
        byteToBlobField(myCon, "UPDATE memo SET me_memo = '" & SqlStr("why? it's", 0) & "', me_rtf = ? WHERE me_auto = " & auto, blob, WSREC.DBDir)
        Assert.Equal("why? it's", MemoField(auto, "me_memo"))
        Assert.Equal(blob, MemoField(auto, "me_rtf"))
        ' A length of 2 cuts the text to two characters, while 0 kept the whole string.
        Assert.Equal("ab", SqlStr("abc", 2))
    End Sub
End Class
