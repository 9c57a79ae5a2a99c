Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon

Namespace My
    ''' <summary>
    ''' The program's start: it connects from the settings in App.config, opens the memo list and,
    ''' where the popup setting allows it on this computer, the user's shown memos. The program ends
    ''' when its last window closes.
    ''' </summary>
    Partial Friend Class MyApplication
        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            ShutdownStyle = ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            MainForm = StartMemoList()
        End Sub

        Friend Shared Function StartMemoList() As frmMemolist
            myCon = New MySqlConnection(Global.System.Configuration.ConfigurationManager.ConnectionStrings("pelvoZo").ConnectionString)
            myCon.Open()
            WSREC.DBDir = myCon.Database
            COMNAME = My.Computer.Name

            Dim list As New frmMemolist With {.Userid = Global.System.Configuration.ConfigurationManager.AppSettings("Userid")}
            If MemoSettingRead(list.Userid) Then
                Dim cmd As New MySqlCommand("SELECT me_auto FROM memo WHERE me_userid = @userid AND me_dc = '0'", myCon)
                cmd.Parameters.AddWithValue("@userid", list.Userid)
                Dim memos As New DataTable
                memos.Load(cmd.ExecuteReader())
                For Each row As DataRow In memos.Rows
                    PreMemoLoad(row("me_auto"), list.Userid)
                Next
            End If
            Return list
        End Function
    End Class
End Namespace
