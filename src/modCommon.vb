Imports System.IO
Imports System.IO.Compression
Imports MySql.Data.MySqlClient

Namespace Global.pelnodexModCommon
    ''' <summary>
    ''' The program's database connection and the helpers that every window runs its SQL through.
    ''' </summary>
    Public Module modCommon
        Public Structure WorkSetting
            Dim DBDir As String                  '작업 데이터베이스
        End Structure

        Public myCon As MySqlConnection
        Public WSREC As WorkSetting
        Public COMNAME As String                '메모 위치를 저장하는 컴퓨터 이름

        Private Sub UseDatabase(con As MySqlConnection, DBDir As String)
            If con.State <> ConnectionState.Open Then con.Open()
            If DBDir <> "" AndAlso con.Database <> DBDir Then con.ChangeDatabase(DBDir)
        End Sub

        Public Function My_SELECT(con As MySqlConnection, Sql As String, DBDir As String) As DataTable
            UseDatabase(con, DBDir)
            Dim DT As New DataTable
            Using da As New MySqlDataAdapter(Sql, con)
                da.Fill(DT)
            End Using
            Return DT
        End Function

        ''' <summary>
        ''' Runs the statement; Auto receives the AUTO_INCREMENT id that an INSERT made.
        ''' </summary>
        Public Sub My_EXECUTE(con As MySqlConnection, Sql As String, DBDir As String, Optional ByRef Auto As Integer = 0)
            UseDatabase(con, DBDir)
            Using cmd As New MySqlCommand(Sql, con)
                cmd.ExecuteNonQuery()
                Auto = CInt(cmd.LastInsertedId)
            End Using
        End Sub

        ''' <summary>
        ''' Runs the statement with the bytes bound to its one ? placeholder.
        ''' </summary>
        Public Sub byteToBlobField(con As MySqlConnection, Sql As String, Bytes As Byte(), DBDir As String)
            UseDatabase(con, DBDir)
            Using cmd As New MySqlCommand(Sql, con)
                cmd.Parameters.Add(New MySqlParameter With {.MySqlDbType = MySqlDbType.LongBlob, .Value = Bytes})
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Function CompressByte(Bytes As Byte()) As Byte()
            Using ms As New MemoryStream()
                Using zip As New GZipStream(ms, CompressionMode.Compress)
                    zip.Write(Bytes, 0, Bytes.Length)
                End Using
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>
        ''' Inverse of CompressByte, for a blob column's value as My_SELECT returns it.
        ''' </summary>
        Public Function DecompressByte_FromByte(Value As Object) As Byte()
            Using ms As New MemoryStream(CType(Value, Byte())), zip As New GZipStream(ms, CompressionMode.Decompress), result As New MemoryStream()
                zip.CopyTo(result)
                Return result.ToArray()
            End Using
        End Function

        ''' <summary>
        ''' The colour that RGBColorRead wrote as "r,g,b".
        ''' </summary>
        Public Function ColorFromArgb_Str(Value As String) As Color
            Dim rgb() As String = Value.Split(","c)
            Return Color.FromArgb(CInt(rgb(0)), CInt(rgb(1)), CInt(rgb(2)))
        End Function

        ''' <summary>
        ''' The text escaped for a quoted SQL literal; a MaxLength above 0 cuts it to that many characters.
        ''' </summary>
        Public Function SqlStr(Text As String, MaxLength As Integer) As String
            Text = Text & ""
            If MaxLength > 0 AndAlso Text.Length > MaxLength Then Text = Text.Substring(0, MaxLength)
            Return MySqlHelper.EscapeString(Text)
        End Function

        ''' <summary>
        ''' The program's message box; DefaultButton counts the buttons from 1.
        ''' </summary>
        Public Function Msg(Text As String, Buttons As MessageBoxButtons, DefaultButton As Integer, Caption As String) As DialogResult
            Return MessageBox.Show(Text, Caption, Buttons, MessageBoxIcon.None, CType((DefaultButton - 1) * &H100, MessageBoxDefaultButton))
        End Function
    End Module
End Namespace
