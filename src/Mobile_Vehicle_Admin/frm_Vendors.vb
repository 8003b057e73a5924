Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
''' <summary>
''' Edits the quick-select keywords (tbl_Keyword) of the entry type in Config.active_EntryType:
''' "1" trip, "2" repair or reminder, "3" other expense, "4" fuel vendor. Add and Delete write to
''' the database at once; OK only tells the caller to reload its list.
''' </summary>
Public Class frm_Vendors

    ''' <summary>
    ''' The tbl_Keyword ID of each list item, in the same order as lb_keywords.Items.
    ''' </summary>
    Private ids As New List(Of Object)

    Private Sub frm_Vendors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadKeywords()
    End Sub

    Private Sub LoadKeywords()
        Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim SQLcommand As New SQLiteCommand("SELECT ID, Name FROM tbl_Keyword WHERE Type=@type", SQLconnection)
        Dim SQLreader As SQLiteDataReader
        SQLcommand.Parameters.AddWithValue("@type", Config.active_EntryType)
        SQLconnection.Open()
        SQLreader = SQLcommand.ExecuteReader()
        lb_keywords.Items.Clear()
        ids.Clear()
        While SQLreader.Read()
            ids.Add(SQLreader(0))
            lb_keywords.Items.Add(SQLreader(1).ToString)
        End While
        SQLreader.Close()
        SQLconnection.Close()
    End Sub

    ''' <summary>
    ''' The new ID is one above the highest in tbl_Keyword, or 0 when the table is empty.
    ''' </summary>
    Private Sub bt_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_add.Click
        Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim SQLcommand As New SQLiteCommand("SELECT MAX(ID) FROM tbl_Keyword", SQLconnection)
        Dim maxID As Object
        Dim newID As Integer = 0
        SQLconnection.Open()
        maxID = SQLcommand.ExecuteScalar()
        If maxID IsNot DBNull.Value Then
            newID = maxID + 1
        End If
        SQLcommand = New SQLiteCommand("INSERT INTO tbl_Keyword(ID, Name, Type) VALUES(@ID, @Name, @Type)", SQLconnection)
        SQLcommand.Parameters.AddWithValue("@ID", newID)
        SQLcommand.Parameters.AddWithValue("@Name", tb_name.Text)
        SQLcommand.Parameters.AddWithValue("@Type", Config.active_EntryType)
        SQLcommand.ExecuteNonQuery()
        SQLconnection.Close()
        tb_name.Text = ""
        LoadKeywords()
    End Sub

    Private Sub bt_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_delete.Click
        If lb_keywords.SelectedIndex < 0 Then Exit Sub
        Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim SQLcommand As New SQLiteCommand("DELETE FROM tbl_Keyword WHERE ID=@ID", SQLconnection)
        SQLcommand.Parameters.AddWithValue("@ID", ids(lb_keywords.SelectedIndex))
        SQLconnection.Open()
        SQLcommand.ExecuteNonQuery()
        SQLconnection.Close()
        LoadKeywords()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
