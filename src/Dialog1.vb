Imports System.Data.OleDb

''' <summary>
''' Collects a new realm's seven fields and inserts them as one row into the realms table of
''' wrcdb.mdb, which sits in the program's own folder.
''' </summary>
Public Class Dialog1
    Dim con As New OleDbConnection
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Set first, so the window's result is OK once it closes after the insert.
        Me.DialogResult = DialogResult.OK
        con.ConnectionString = "provider=microsoft.jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\wrcdb.mdb;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        con.Open()
        ' OleDb binds the ? placeholders by position, so the order of AddWithValue calls must match
        ' the columns.
        Dim com As New OleDbCommand("INSERT INTO realms (realmName, server, realmList, race, class, nickname, password) VALUES (?, ?, ?, ?, ?, ?, ?)")
        com.Parameters.AddWithValue("@realmName", TextBox1.Text)
        com.Parameters.AddWithValue("@server", TextBox2.Text)
        com.Parameters.AddWithValue("@realmList", TextBox3.Text)
        com.Parameters.AddWithValue("@race", TextBox4.Text)
        com.Parameters.AddWithValue("@class", TextBox5.Text)
        com.Parameters.AddWithValue("@nickname", TextBox6.Text)
        com.Parameters.AddWithValue("@password", TextBox7.Text)
        ' The command is given its connection only after all values are bound, and it must have
        ' one before ExecuteNonQuery runs.
        com.Connection = con
        Try
            com.ExecuteNonQuery()
        Finally
            ' Closes the connection even when ExecuteNonQuery throws; the exception then passes
            ' on, and Me.Close below is not reached.
            con.Close()
        End Try
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel closes the window without touching the database.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
