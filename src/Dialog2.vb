' Lets the user view and change a folder path stored in an Access database through OLE DB. On
' load, the form sets the connection string, reads the interface language from the jazyk table and
' translates its captions. It then fills TextBox1 from the preferences row with ID 1, falling back
' to a default under Program Files. The browse button picks a folder and can create an empty
' realmlist.wtf there, and OK writes the text box back to the same row.
Imports System.Data.OleDb

Public Class Dialog2
    ''' <summary>
    ''' This is the fallback language if the jazyk query returns no rows. Each returned row
    ''' overwrites it, so the last row wins.
    ''' </summary>
    Dim language As String = "cs"
    ''' <summary>
    ''' All queries share this connection. The connection string must be set in Load before any
    ''' handler uses it.
    ''' </summary>
    Dim con As New OleDbConnection
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before the update runs. If ExecuteNonQuery throws, Finally still
        ' closes the connection, but the exception propagates and Me.Close is skipped.
        Me.DialogResult = DialogResult.OK
        con.Open()
        ' OLE DB binds ? placeholders by position, so the name @folder only labels the parameter
        ' and its order is what matters.
        Dim com As New OleDbCommand("UPDATE preferences SET folder=? WHERE ID=1")
        com.Parameters.AddWithValue("@folder", TextBox1.Text)
        com.Connection = con
        Try
            com.ExecuteNonQuery()
        Finally
            con.Close()
        End Try
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        'nastaveni DialogResult na Cancel
        Me.DialogResult = DialogResult.Cancel
        Me.Close() 'uzavreni Dialogoveho okna
    End Sub

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The database file is expected in the application's own directory.
        con.ConnectionString = "provider=microsoft.jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\wrcdb.mdb;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD"
        'jazyk
        langLoad()
        'prekladaci funkce
        textLoad(language)
        Try
            'cesta k preferencim
            Dim com As New OleDbCommand("SELECT folder FROM preferences WHERE ID=1")
            com.Connection = con
            'vytvoreni adapteru DataAdapter, ktery bude plnit tabulku DataTable vstupnimi daty
            Dim oda As New OleDbDataAdapter(com)
            Dim dt As New DataTable
            ' Fill opens the closed connection itself and closes it again afterwards.
            oda.Fill(dt)
            For Each row As DataRow In dt.Rows
                ' A DBNull in the folder column fails the string conversion and lands in the Catch
                ' below, which applies the default path.
                TextBox1.Text = row(0)
                'kdyz je cesta prazdna, doplni defaultni hodnotu
                If TextBox1.Text = "" Then
                    ' If no row exists, the loop body is skipped and no default is applied here.
                    TextBox1.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\World of Warcraft"
                End If
            Next
        Catch vyjimka As Exception
            TextBox1.Text = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\World of Warcraft"
        End Try
    End Sub
    Private Sub langLoad()
        'vyber jazyka pro applikaci nebo GUI
        Dim com As New OleDbCommand("SELECT jazyk FROM jazyk WHERE ID=1") 'vyber jazyka ze SQL databaze
        com.Connection = con
        'vytvoreni adapteru DataAdapter, ktery bude plnit tabulku DataTable vstupnimi daty
        Dim oda As New OleDbDataAdapter(com)
        Dim dt As New DataTable
        'naplneni tabulky daty ze zdroje ( query )
        oda.Fill(dt)
        For Each row As DataRow In dt.Rows
            'priradim hodnotu z tabulky na prvni sloupec - zacina se na nule - do promenne
            language = row(0)
        Next
    End Sub
    Private Sub textLoad(ByVal language As String)
        Me.Text = translator("preferencesTitle", language)
        Label1.Text = translator("folder", language)
        Button1.Text = translator("search", language)
    End Sub

    ''' <summary>
    ''' Matches the key and the language code by exact comparison. An unknown key or code yields "",
    ''' so translator("search", "fr") returns "".
    ''' </summary>
    Private Function translator(ByVal words As String, ByVal language As String)
        Dim output As String = ""

        'potrebne prekladane texty:
        '"WRC - Preferences", "WoW Folder:"

        If words = "preferencesTitle" Then
            If language = "en" Then
                output = "WRC - Preferences"
            End If
            If language = "cs" Then
                output = "WRC - Nastavení"
            End If
            If language = "ge" Then
                output = "WRC - Einstellungen"
            End If
            If language = "sk" Then
                output = "WRC - Nastavenie"
            End If
        ElseIf words = "folder" Then
            If language = "en" Then
                output = "WoW Folder:"
            End If
            If language = "cs" Then
                output = "Složka s WoW:"
            End If
            If language = "ge" Then
                output = "Directory mit WoW:"
            End If
            If language = "sk" Then
                output = "Zložka s WoW"
            End If
        ElseIf words = "search" Then
            If language = "en" Then
                output = "Search"
            End If
            If language = "cs" Then
                output = "Procházet"
            End If
            If language = "ge" Then
                output = "Suchen"
            End If
            If language = "sk" Then
                output = "Prechádzať"
            End If
        ElseIf words = "fDialogText" Then
            If language = "en" Then
                output = "Select the directory with realmlist.wtf"
            End If
            If language = "cs" Then
                output = "Vyberte složku, kde se nachází realmlist.wtf"
            End If
            If language = "ge" Then
                output = "Wählen Sie das Verzeichnis mit realmlist.wtf aus"
            End If
            If language = "sk" Then
                output = "Vyberte zložku, kde sa nachádza realmlist.wtf"
            End If

        End If

        translator = output
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' fDialogText is only requested here, when the browser opens, not in textLoad.
        FolderBrowserDialog1.Description = translator("fDialogText", language)
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Dim folder = FolderBrowserDialog1.SelectedPath
            ' For example, selecting C:\Games checks for C:\Games\realmlist.wtf.
            If Not System.IO.File.Exists(folder & "\realmlist.wtf") Then
                Dim msg As MsgBoxResult
                ' This prompt is always in Czech, whatever language was loaded. No and Cancel both
                ' skip creating the file, and the folder is still accepted.
                msg = MsgBox("Soubor realmlist.wtf ve slozce " & folder & " neexistuje. Přejete si jej založit?", MsgBoxStyle.YesNoCancel, "Soubor nenalezen")
                If msg = MsgBoxResult.Yes Then
                    Dim file As System.IO.StreamWriter
                    file = System.IO.File.CreateText(folder & "\realmlist.wtf")
                    ' Writing an empty line leaves the new file holding only a line terminator.
                    file.WriteLine("")
                    file.Flush()
                    file.Close()
                End If
            End If
            ' Only the text box changes; nothing is saved until OK is pressed.
            TextBox1.Text = folder
        End If
    End Sub
End Class
