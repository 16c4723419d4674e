' Keeps a list of named server entries in an Access database file beside the executable and shows
' the selected entry's details. Activating an entry writes a one-line realmlist.wtf into a stored
' folder and records that entry as active. The order at load matters: the connection string is set
' first, then the stored language code is read, then captions are translated from it, and only
' then is the list filled, which may also prompt for the folder on first run. Every command uses
' the one connection field: adapter reads open and close it themselves, while each UPDATE or
' DELETE opens it explicitly and closes it in a Finally block. The language menu items save the
' chosen code and relabel the form through the same translator used at load.
Imports System.IO
Public Class Form1

    ''' <summary>
    ''' Two-letter code passed to translator. It starts as "cs" and keeps that value if the jazyk
    ''' table has no row with ID 1. Only "en", "cs", "ge" and "sk" are recognized; any other code
    ''' leaves every caption empty.
    ''' </summary>
    Dim language As String = "cs"

    ''' <summary>
    ''' Shared by every query in the form. Its connection string is assigned only in Form1_Load, so
    ''' that assignment has to happen before any other method touches the database.
    ''' </summary>
    Dim con As New OleDb.OleDbConnection

    ''' <summary>
    ''' Shows Form2, configures the database, loads the language, captions and list, then closes
    ''' Form2. The main form cannot appear before this handler returns.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Form2.Show()
        Form2.ShowInTaskbar = False 'Vypne zobrazení ve Windows taskbaru
        Form2.StartPosition = FormStartPosition.CenterScreen

        ' Jet 4.0 provider pointed at wrcdb.mdb in the application's own directory, so the
        ' database has to sit next to the executable.
        con.ConnectionString = "provider=microsoft.jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\wrcdb.mdb" & ";Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD" 'Konfiguruje propojení SQL dotaz -> database

        ' langLoad has to run before textLoad, because it overwrites the language field that
        ' textLoad receives on the next line.
        Call langLoad() 'vyvolá načtení jazyku
        Call textLoad(language)
        Call realmListRefresh()

        If ComboBox1.SelectedIndex = -1 Then
            Me.Button1.Visible = False
        End If

        ' Blocks the UI thread for 1500 ms, so Form2 stays up for at least that long before it is
        ' closed and the main form is shown.
        Threading.Thread.Sleep(1500)
        Form2.Close()

    End Sub

    ''' <summary>
    ''' Reads the stored language from row ID 1. The loop assigns once per returned row, so with
    ''' duplicate IDs the last row wins. With no rows, the field keeps its current value.
    ''' </summary>
    Private Sub langLoad()
        'Příkazy pro načtení informací z tabulky "jazyk", spuštují se z funkce Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New OleDb.OleDbCommand("SELECT jazyk FROM jazyk WHERE ID=1")
        cmd.Connection = con

        'Uložení obsahu tabulky "jazyk"
        Dim adapter As New OleDb.OleDbDataAdapter(cmd)
        Dim table As New DataTable
        adapter.Fill(table)

        For Each row As DataRow In table.Rows
            language = row(0)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds both name lists from the realms table, shows the first entry's details, reads the
    ''' active name and first-run flag, and handles the first-run prompt. It then selects the active
    ''' name in ComboBox1 and sets button visibility. It is called at load, after a new entry is
    ''' added and after a deletion.
    ''' </summary>
    Private Sub realmListRefresh()
        'Příkazy pro načtení informací z tabulky "realms", spuštují se z funkce Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As New OleDb.OleDbCommand("SELECT realmName FROM realms")
        cmd.Connection = con

        'Uložení obsahu tabulky "realms" - název realmu
        Dim adapter As New OleDb.OleDbDataAdapter(cmd)
        Dim table As New DataTable
        adapter.Fill(table)

        'Smazaní obsahu seznamu realmů - Jinak se výsledek vypisuje několikrát
        ListBox1.Items.Clear()
        ComboBox1.Items.Clear()


        ' Both lists receive the same names in the same order. The query has no ORDER BY, so the
        ' order is whatever the provider returns.
        For Each row As DataRow In table.Rows
            'Výpis realmu
            ListBox1.Items.Add(row(0))
            ComboBox1.Items.Add(row(0))
        Next

        ' After Clear the index is -1, so setting it to 0 also raises
        ' ListBox1_SelectedIndexChanged, which fills the text boxes too. The explicit call below
        ' fills them a second time with the same row.
        If ListBox1.Items.Count >= 1 Then
            ListBox1.SelectedIndex = 0
            Call fillTextBoxes(ListBox1.SelectedItem)
        End If

        'Výpis aktivního realmu + Detekce prvního spuštění
        Dim cmd2 As New OleDb.OleDbCommand("SELECT active,firstRun FROM preferences WHERE ID=1")
        cmd2.Connection = con

        'Uložení obsahu tabulky "preferences"
        Dim adapter2 As New OleDb.OleDbDataAdapter(cmd2)
        Dim table2 As New DataTable
        adapter2.Fill(table2)

        ' Defaults used when preferences has no row with ID 1: no active name and no first-run
        ' prompt.
        Dim activeRealm As String = ""
        Dim firstRun As Boolean = False

        For Each row As DataRow In table2.Rows
            'Výpis aktivního realmu
            activeRealm = row(0)
            firstRun = row(1)
        Next

        'Detekce jestli se jedná o první spuštění
        If firstRun = True Then
            'Dialog s výzvou pro zadání složky s WoW
            Dialog2.ShowDialog()
            'Zrušení příznaku prvního spuštění
            con.Open()
            Dim cmdx As New OleDb.OleDbCommand("UPDATE preferences SET firstRun=false WHERE ID=1")
            cmdx.Connection = con
            Try
                cmdx.ExecuteNonQuery() 'Provedení příkazu
            Finally
                con.Close()
            End Try
        End If

        ' A name missing from the list, such as "" when nothing is active yet, leaves
        ' SelectedIndex at -1. Setting it raises ComboBox1_SelectedIndexChanged, which shows
        ' Button1 for any real selection, so the next line must come after this one to keep
        ' Button1 hidden until the user changes the selection.
        ComboBox1.SelectedItem = activeRealm
        Button1.Visible = False

        ' Play is offered only when the stored active name matches an entry. For example, an
        ' active name of "A" with entries "A" and "B" gives index 0, so Button2 is shown.
        If ComboBox1.SelectedIndex = -1 Then
            Button2.Visible = False
        Else
            Button2.Visible = True
        End If

    End Sub

    'Funkce pro vyplnění formuláře realmu
    Private Sub fillTextBoxes(ByVal server As String)
        ' OleDb binds ? placeholders by position, not by name, so the parameter name is only a
        ' label and the order of AddWithValue calls is what counts.
        Dim cmd As New OleDb.OleDbCommand("SELECT server, realmList, race, class, nickname, password FROM realms WHERE realmName=?")
        cmd.Parameters.AddWithValue("@realmName", If(server, ""))
        cmd.Connection = con

        'Uložení obsahu tabulky "realms"
        Dim adapter As New OleDb.OleDbDataAdapter(cmd)
        Dim table As New DataTable
        adapter.Fill(table)

        For Each row As DataRow In table.Rows
            TextBox1.Text = row(0)
            TextBox2.Text = row(1)
            TextBox3.Text = row(2)
            TextBox4.Text = row(3)
            TextBox5.Text = row(4)
            TextBox6.Text = row(5)
        Next

    End Sub

    ''' <summary>
    ''' Sets every menu, group box, label and button caption from translator. The parameter shadows
    ''' the field of the same name, so callers decide which language is applied.
    ''' </summary>
    Private Sub textLoad(ByVal language As String)
        Me.Text = translator("mainTitle", language)

        '<MainMenu>
        Me.RealmlistToolStripMenuItem.Text = translator("mn1", language)
        Me.SetNewRealmToolStripMenuItem.Text = translator("mn11", language)
        Me.DeleteRealmToolStripMenuItem.Text = translator("mn12", language)
        Me.PreferencesToolStripMenuItem.Text = translator("mn13", language)
        Me.ExitToolStripMenuItem.Text = translator("mn14", language)

        Me.LanguageToolStripMenuItem.Text = translator("mn2", language)
        Me.CzechToolStripMenuItem.Text = translator("mn21", language)
        Me.EnglishToolStripMenuItem.Text = translator("mn22", language)
        Me.GermanToolStripMenuItem.Text = translator("mn23", language)
        Me.SlovakToolStripMenuItem.Text = translator("mn24", language)

        Me.AboutToolStripMenuItem.Text = translator("mn3", language)
        '</MainMenu>

        Me.GroupBox1.Text = translator("list", language)
        Me.GroupBox2.Text = translator("actRealm", language) 'Aktivní realm

        Me.Label1.Text = translator("server", language) 'Server
        Me.Label2.Text = translator("setRealm", language) 'Realmlist
        Me.Label3.Text = translator("race", language) 'Rasa
        Me.Label4.Text = translator("class", language) 'Třída
        Me.Label5.Text = translator("username", language) 'Uživatelské jméno
        Me.Label6.Text = translator("password", language) 'Heslo
        Me.Button1.Text = translator("activate", language) 'Tlačítko - "Aktivovat"
        Me.Button2.Text = translator("play", language)

    End Sub

    ''' <summary>
    ''' End stops the process at once without raising the form's closing events.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Looks up a caption by key and language code through nested comparisons. For example,
    ''' ("mn14", "ge") returns "Ende". An unknown key or an unknown code returns "". With no
    ''' declared return type, the result comes back as Object.
    ''' </summary>
    Private Function translator(ByVal words As String, ByVal language As String)
        'Přepínání jazyků programu
        'Rozdělení do sekcí 
        Dim result As String = ""

        'MainMenu
        If words = "mainTitle" Then
            If language = "en" Then
                result = "WoW Realm Changer for Windows Vista"
            End If
            If language = "cs" Then
                result = "WoW přepínač realmů pro Windows Vista"
            End If
            If language = "ge" Then
                result = "WoW Adressenschalter für Windows Vista"
            End If
            If language = "sk" Then
                result = "WoW prepínač realmov pre Windows Vista"
            End If

        ElseIf words = "list" Then
            If language = "en" Then
                result = "List of Realms"
            End If
            If language = "cs" Then
                result = "Seznam realmů"
            End If
            If language = "ge" Then
                result = "List mit Realms"
            End If
            If language = "sk" Then
                result = "Zoznam realmov"
            End If

        ElseIf words = "mn1" Then
            If language = "en" Then
                result = "File"
            End If
            If language = "cs" Then
                result = "Soubor"
            End If
            If language = "ge" Then
                result = "Dateien"
            End If
            If language = "sk" Then
                result = "Súbor"
            End If

        ElseIf words = "mn11" Then
            If language = "en" Then
                result = "Set New Realm"
            End If
            If language = "cs" Then
                result = "Vytvoř nový realm"
            End If
            If language = "ge" Then
                result = "Schaff neu Realm"
            End If
            If language = "sk" Then
                result = "Vytvor nový realm"
            End If

        ElseIf words = "mn12" Then
            If language = "en" Then
                result = "Delete Realm"
            End If
            If language = "cs" Then
                result = "Smaž Realm"
            End If
            If language = "ge" Then
                result = "Lösche Realm"
            End If
            If language = "sk" Then
                result = "Zmaž realm"
            End If

        ElseIf words = "mn13" Then
            If language = "en" Then
                result = "Preferences"
            End If
            If language = "cs" Then
                result = "Nastavení"
            End If
            If language = "ge" Then
                result = "Einstellungen"
            End If
            If language = "sk" Then
                result = "Nastavenia"
            End If

        ElseIf words = "mn14" Then
            If language = "en" Then
                result = "Exit"
            End If
            If language = "cs" Then
                result = "Konec"
            End If
            If language = "ge" Then
                result = "Ende"
            End If
            If language = "sk" Then
                result = "Koniec"
            End If

        ElseIf words = "mn2" Then
            If language = "en" Then
                result = "Language"
            End If
            If language = "cs" Then
                result = "Jazyk"
            End If
            If language = "ge" Then
                result = "Sprachen"
            End If
            If language = "sk" Then
                result = "Jazyk"
            End If

        ElseIf words = "mn21" Then
            If language = "en" Then
                result = "Czech"
            End If
            If language = "cs" Then
                result = "Česky"
            End If
            If language = "ge" Then
                result = "Tschechien"
            End If
            If language = "sk" Then
                result = "Čeština"
            End If

        ElseIf words = "mn22" Then
            If language = "en" Then
                result = "English"
            End If
            If language = "cs" Then
                result = "Anglicky"
            End If
            If language = "ge" Then
                result = "Englisch"
            End If
            If language = "sk" Then
                result = "Angličtina"
            End If

        ElseIf words = "mn23" Then
            If language = "en" Then
                result = "German"
            End If
            If language = "cs" Then
                result = "Německy"
            End If
            If language = "ge" Then
                result = "Deutsche"
            End If
            If language = "sk" Then
                result = "Nemčina"
            End If

        ElseIf words = "mn24" Then
            If language = "en" Then
                result = "Slovak"
            End If
            If language = "cs" Then
                result = "Slovensky"
            End If
            If language = "ge" Then
                result = "Slowakisch"
            End If
            If language = "sk" Then
                result = "Slovenčina"
            End If

        ElseIf words = "mn3" Then
            If language = "en" Then
                result = "About"
            End If
            If language = "cs" Then
                result = "O aplikaci"
            End If
            If language = "ge" Then
                result = "Über die Applikation"
            End If
            If language = "sk" Then
                result = "O aplikácií"
            End If

            'hlavní obsah
        ElseIf words = "server" Then
            If language = "en" Then
                result = "Server:"
            End If
            If language = "cs" Then
                result = "Server:"
            End If
            If language = "ge" Then
                result = "Server:"
            End If
            If language = "sk" Then
                result = "Server:"
            End If

        ElseIf words = "setRealm" Then
            If language = "en" Then
                result = "Set realmlist:"
            End If
            If language = "cs" Then
                result = "Set realmlist:"
            End If
            If language = "ge" Then
                result = "Set realmlist:"
            End If
            If language = "sk" Then
                result = "Set realmlist:"
            End If

        ElseIf words = "race" Then
            If language = "en" Then
                result = "Race:"
            End If
            If language = "cs" Then
                result = "Rasa:"
            End If
            If language = "ge" Then
                result = "Die Rasse:"
            End If
            If language = "sk" Then
                result = "Rasa:"
            End If

        ElseIf words = "class" Then
            If language = "en" Then
                result = "Class:"
            End If
            If language = "cs" Then
                result = "Povolání:"
            End If
            If language = "ge" Then
                result = "Die Profession:"
            End If
            If language = "sk" Then
                result = "Povolanie:"
            End If

        ElseIf words = "username" Then
            If language = "en" Then
                result = "Username:"
            End If
            If language = "cs" Then
                result = "Jméno:"
            End If
            If language = "ge" Then
                result = "Der Name:"
            End If
            If language = "sk" Then
                result = "Meno:"
            End If

        ElseIf words = "password" Then
            If language = "en" Then
                result = "Password:"
            End If
            If language = "cs" Then
                result = "Heslo:"
            End If
            If language = "ge" Then
                result = "Das Passwort:"
            End If
            If language = "sk" Then
                result = "Heslo:"
            End If

        ElseIf words = "actRealm" Then
            If language = "en" Then
                result = "Active Realm:"
            End If
            If language = "cs" Then
                result = "Aktivní realm:"
            End If
            If language = "ge" Then
                result = "Aktiv Realm:"
            End If
            If language = "sk" Then
                result = "Aktívny realm:"
            End If

        ElseIf words = "activate" Then
            If language = "en" Then
                result = "Activate"
            End If
            If language = "cs" Then
                result = "Aktivovat"
            End If
            If language = "ge" Then
                result = "Aktivieren:"
            End If
            If language = "sk" Then
                result = "Aktivovať:"
            End If

        ElseIf words = "play" Then
            If language = "en" Then
                result = "Play WoW"
            End If
            If language = "cs" Then
                result = "Hrát WoW"
            End If
            If language = "ge" Then
                result = "Spielen WoW"
            End If
            If language = "sk" Then
                result = "Hrat WoW"
            End If

            'Chybové hlášky na úrovní jazků
        ElseIf words = "cestaWTF1" Then
            If language = "en" Then
                result = "Path to realmlist.wtf is not declared."
            End If
            If language = "cs" Then
                result = "Jeste jste nevybrali cestu k adresari se souborem realmlist.wtf."
            End If
            If language = "ge" Then
                result = "Noch nicht realmlist.wtf aussuchen."
            End If
            If language = "sk" Then
                result = "Ešte ste nevybrali cestu k adresáru so súborom relamlist.wtf."
            End If
        
        ElseIf words = "cestaWTF2" Then
            If language = "en" Then
                result = "Wish you to declare it now?"
            End If
            If language = "cs" Then
                result = "Prejete si ji zadat nyni?"
            End If
            If language = "ge" Then
                result = "Möchten sie jetzt suchen?"
            End If
            If language = "sk" Then
                result = "Prajete si ju zadať teraz?"
            End If
        ElseIf words = "noPath" Then
            If language = "en" Then
                result = "Directory isn't exists"
            End If
            If language = "cs" Then
                result = "Adresář neexistuje"
            End If
            If language = "ge" Then
                result = "Directory existieren nicht"
            End If
            If language = "sk" Then
                result = "Adresár neexistuje"
            End If

        End If

        ' Reached with "" when no branch matched, so a missing translation shows up as a blank
        ' caption rather than an error.
        Return result
    End Function

    ''' <summary>
    ''' Dialog1 is shown modally and its DialogResult property is read after it closes. The list is
    ''' reloaded only on OK, so a cancelled dialog leaves the lists as they were.
    ''' </summary>
    Private Sub SetNewRealmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetNewRealmToolStripMenuItem.Click
        'Zobrazení okna pro vytvoření nového realmu
        Dialog1.ShowDialog()

        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Call realmListRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Nothing is reloaded after Dialog2 closes. The folder is read from the database again each
    ''' time Button1 or Button2 is clicked.
    ''' </summary>
    Private Sub PreferencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreferencesToolStripMenuItem.Click
        'Zobrazení okna pro nastavení preferencí
        Dialog2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Also fires when realmListRefresh sets the index. When the selection is cleared, SelectedItem
    ''' is Nothing, which fillTextBoxes turns into "".
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Call fillTextBoxes(ListBox1.SelectedItem)
    End Sub

    ''' <summary>
    ''' This handler only shows Button1; hiding it again is left to realmListRefresh and
    ''' Button1_Click.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If Not ComboBox1.SelectedIndex = -1 Then
            Me.Button1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Activates the entry selected in ComboBox1. It gets the stored folder, asking for one if it
    ''' is empty, then writes realmlist.wtf there, then saves the name as active. Without a
    ''' selection it does nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim result As MsgBoxResult

        If Not ComboBox1.SelectedIndex = -1 Then

            Dim path As String = ""

            'Načtení složky WoW
            Dim cmdf As New OleDb.OleDbCommand("SELECT folder FROM preferences WHERE ID=1")
            cmdf.Connection = con
            Dim adapterf As New OleDb.OleDbDataAdapter(cmdf)
            Dim tablef As New DataTable
            adapterf.Fill(tablef)
            ' Reads the folder from row ID 1; with no row, path stays "" and the prompt below is
            ' shown.
            For Each row As DataRow In tablef.Rows
                path = row(0)
            Next

            ' Empty folder: Yes opens Dialog2 and takes the folder from its TextBox1 only if the
            ' dialog returns OK, otherwise path stays "". No clears the selection and leaves
            ' without writing anything.
            If path = "" Then
                result = MsgBox(translator("cestaWTF1", language) & vbNewLine & translator("cestaWTF2", language), MsgBoxStyle.YesNo, translator("noPath", language))

                If result = MsgBoxResult.Yes Then
                    If Dialog2.ShowDialog() = DialogResult.OK Then path = Dialog2.TextBox1.Text
                ElseIf result = MsgBoxResult.No Then
                    ComboBox1.SelectedIndex = -1
                    Me.Button1.Visible = False
                    Exit Sub
                End If

            End If

            Dim realmDB As String = ""

            ' Looks up the realmList value for the selected name. If nothing matches, realmDB
            ' stays "" and the file receives just "set realmlist ".
            Dim cmdw As New OleDb.OleDbCommand("SELECT realmList FROM realms WHERE realmName=?")
            cmdw.Parameters.AddWithValue("@realmName", CStr(ComboBox1.SelectedItem))
            cmdw.Connection = con

            Dim adapterw As New OleDb.OleDbDataAdapter(cmdw)
            Dim tablew As New DataTable
            adapterw.Fill(tablew)

            'Uložení obsahu tabulky "realms" - název realmu
            For Each row As DataRow In tablew.Rows
                realmDB = row(0)
            Next

            'Vytvoření souboru pro zapsaní realmlist.wtf
            Dim objWriter As StreamWriter
            ' CreateText replaces any existing file. For example, a realmList value "abc" produces
            ' the single line "set realmlist abc".
            objWriter = File.CreateText(path & "\realmlist.wtf")
            objWriter.WriteLine("set realmlist " & realmDB)
            objWriter.Flush()
            objWriter.Close()

            'Override informace v DB o posledním aktivním realmu
            con.Open()
            Dim cmd As New OleDb.OleDbCommand("UPDATE preferences SET active=? WHERE ID=1")
            cmd.Parameters.AddWithValue("@active", CStr(ComboBox1.SelectedItem))
            cmd.Connection = con
            Try
                cmd.ExecuteNonQuery()
            Finally
                con.Close()
            End Try

            ' Button1 stays hidden until the selection changes again; Button2 becomes available
            ' for the entry just written.
            Me.Button1.Visible = False
            Me.Button2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Deletes the entry selected in ListBox1 after a confirmation whose Czech text is fixed and
    ''' not translated. No and Cancel both leave everything unchanged.
    ''' </summary>
    Private Sub DeleteRealmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRealmToolStripMenuItem.Click
        'Smazaní realmu + jeho nastavení
        Dim result As MsgBoxResult = MsgBox("Přejete si smazat realm " & ListBox1.SelectedItem, MsgBoxStyle.YesNoCancel, "Smazání realmu")

        If result = MsgBoxResult.Yes Then
            con.Open() 'Otevření propojení Aplikace -> Databáze

            'Príprava pro smazaní realmu + jeho nastavení
            Dim cmd As New OleDb.OleDbCommand("DELETE * FROM realms WHERE realmName = ?")
            ' Every row with this name is removed, so duplicates go together. With no selection,
            ' "" is bound and no row with a real name matches.
            cmd.Parameters.AddWithValue("@realmName", If(CStr(ListBox1.SelectedItem), ""))
            cmd.Connection = con
            Try
                cmd.ExecuteNonQuery() 'Provedení příkazu
            Finally
                con.Close() 'Uzavření spojení
            End Try

            MsgBox("Realm byl úspěšně odstraněn", , "Smazání realmu")
            ' The refresh reloads both lists and reselects the stored active name.
            realmListRefresh()

            ' With an empty list, nothing in the refresh fills the text boxes, so they are cleared
            ' here; otherwise they would still show the deleted entry.
            If ListBox1.Items.Count <= 0 Then
                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox3.Text = ""
                TextBox4.Text = ""
                TextBox5.Text = ""
                TextBox6.Text = ""
            End If
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the code, saves it to row ID 1 so langLoad restores it on the next start, then relabels
    ''' the form. The other three language handlers differ only in the code they assign.
    ''' </summary>
    Private Sub CzechToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CzechToolStripMenuItem.Click
        language = "cs"

        'Saving to database
        con.Open()
        ' The value concatenated into the SQL is always one of the fixed codes assigned just
        ' above.
        Dim cmd As New OleDb.OleDbCommand("UPDATE jazyk SET jazyk='" & language & "' WHERE ID=1")
        cmd.Connection = con
        Try
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

        Call textLoad(language)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishToolStripMenuItem.Click
        language = "en"

        'Saving to database
        con.Open()
        Dim cmd As New OleDb.OleDbCommand("UPDATE jazyk SET jazyk='" & language & "' WHERE ID=1")
        cmd.Connection = con
        Try
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

        Call textLoad(language)
    End Sub

    Private Sub GermanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GermanToolStripMenuItem.Click
        language = "ge"

        'Saving to database
        con.Open()
        Dim cmd As New OleDb.OleDbCommand("UPDATE jazyk SET jazyk='" & language & "' WHERE ID=1")
        cmd.Connection = con
        Try
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

        Call textLoad(language)
    End Sub

    Private Sub SlovakToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlovakToolStripMenuItem.Click
        language = "sk"

        'Saving to database
        con.Open()
        Dim cmd As New OleDb.OleDbCommand("UPDATE jazyk SET jazyk='" & language & "' WHERE ID=1")
        cmd.Connection = con
        Try
            cmd.ExecuteNonQuery()
        Finally
            con.Close()
        End Try

        Call textLoad(language)
    End Sub

    ''' <summary>
    ''' Starts the game executable from the stored folder, falling back to a default folder under
    ''' Program Files.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Načtení složky WoW
        Dim cmdf As New OleDb.OleDbCommand("SELECT folder FROM preferences WHERE ID=1")
        cmdf.Connection = con
        Dim adapterf As New OleDb.OleDbDataAdapter(cmdf)
        Dim tablef As New DataTable
        adapterf.Fill(tablef)

        'Nastavení továrního nastavení + načtení
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\World of Warcraft"

        ' A stored non-empty folder replaces the default; an empty stored value resets path to the
        ' default. With no row, the default set above is kept.
        For Each row As DataRow In tablef.Rows
            path = row(0)

            If path = "" Then
                path = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\World of Warcraft"
            End If

        Next

        ' Shell runs the quoted path, so folders containing spaces still work. When the file is
        ' missing, Shell throws FileNotFoundException, which is answered with a fixed Czech
        ' message.
        Try
            Shell("""" & path & "/WoW.exe""")
        Catch ex As FileNotFoundException
            MsgBox("V zadaném adresáři nebyl WoW.exe nalezen")
            Exit Sub
        End Try
    End Sub

End Class
