Imports System.Data.SQLite
Namespace Mobile_Vehicle_Admin
''' <summary>
''' Shows the open database file Config.filepath: path, size, last change and the row count of
''' each table.
''' </summary>
Public Class frm_DBInfo

    Private Sub frm_DBInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Size and last write time come from the same file that the connection below opens.
        Dim fi As New IO.FileInfo(Config.filepath)
        Dim info As String = "File: " & Config.filepath & vbCrLf & _
            "Size: " & fi.Length.ToString("N0") & " bytes" & vbCrLf & _
            "Last modified: " & fi.LastWriteTime.ToString & vbCrLf & vbCrLf
        Dim SQLconnection As New SQLiteConnection("Data Source=" & Config.filepath & ";Password=" & Config.CNpwInformation)
        Dim SQLcommand As SQLiteCommand
        SQLconnection.Open()
        ' The four table names are fixed in this array; a table not listed here is not counted.
        For Each table As String In New String() {"tbl_Vehicles", "tbl_Entry", "tbl_Keyword", "tbl_Reminders"}
            ' COUNT(*) returns one value, which ExecuteScalar yields, giving lines such as
            ' "tbl_Entry: 42 rows".
            SQLcommand = New SQLiteCommand("SELECT COUNT(*) FROM " & table, SQLconnection)
            info &= table & ": " & SQLcommand.ExecuteScalar().ToString & " rows" & vbCrLf
        Next
        SQLconnection.Close()
        ' The label is filled only after every count has been read, so it shows all four tables at
        ' once.
        lb_info.Text = info
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
