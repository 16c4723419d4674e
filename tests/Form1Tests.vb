Imports Mono.Data.Sqlite
Imports WoWRealmChanger

' Drives the program's forms as a user would, each test on a fresh database made from wrcdb.sql in
' the folder where the program looks for it. Modal windows are answered in the order queued by
' Answer; one that opens with no answer queued, or an answer left unused, fails the test.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Clears the first-run flag so no Preferences window opens on start, then inserts two realms
    ''' that fill all seven columns by position; tests append further statements after it with "; ".
    ''' </summary>
    Private Const TwoRealms As String = "UPDATE preferences SET firstRun=0; INSERT INTO realms VALUES ('Alpha', 'alpha.org', 'logon.alpha.org', 'Orc', 'Warrior', 'thrall', 'a1'), ('Beta', 'beta.org', 'logon.beta.org', 'Human', 'Mage', 'jaina', 'b2')"
    ''' <summary>
    ''' The same path the program builds from its own folder, so deleting and recreating this file
    ''' replaces the database that Form1 opens.
    ''' </summary>
    Private ReadOnly database As String = Path.Combine(WoWRealmChanger.My.MyProject.Application.Info.DirectoryPath, "wrcdb.mdb")
    ''' <summary>
    ''' A new temp folder for each test instance, used as the game folder so realmlist.wtf, WoW.exe
    ''' and WoW.log from one test never meet those of another.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    ''' <summary>
    ''' Queued in order by Answer and taken one per modal window by answerer_Tick.
    ''' </summary>
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Titles of modal windows that appeared with nothing queued; Dispose requires it to be empty.
    ''' </summary>
    Private ReadOnly unanswered As New List(Of String)
    ''' <summary>
    ''' Windows whose answer is queued or running, so the timer does not pick the same window again
    ''' while it waits.
    ''' </summary>
    Private ReadOnly answering As New HashSet(Of Form)
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, so it keeps firing inside the message loop of each
    ''' modal window and can reach it there.
    ''' </summary>
    Private WithEvents answerer As Timer
    Private form As Form1

    ''' <summary>
    ''' Each test gets a new instance, so every test starts from the schema script alone.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Removing the old file first means the script runs on a new empty database and not on
        ' rows left by an earlier test.
        File.Delete(database)
        Sql(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wrcdb.sql")))
    End Sub

    ''' <summary>
    ''' The window and timer are disposed before the assertions, so a failing assertion still leaves
    ''' nothing running.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        answerer?.Dispose()
        Assert.Empty(unanswered)
        Assert.Empty(answers)
    End Sub

    ''' <summary>
    ''' Each call opens and closes its own connection; ExecuteScalar gives the first column of the
    ''' first row, so setup scripts and single SELECTs both go through here.
    ''' </summary>
    Private Function Sql(ByVal query As String) As Object
        Using con As New SqliteConnection("Data Source=" & database)
            con.Open()
            Return New SqliteCommand(query, con).ExecuteScalar()
        End Using
    End Function

    ' Starts the program's main window after the given change to the database.
    Private Sub Start(ByVal setup As String)
        ' The change is made before Form1 is built, so the window loads the changed data; "SELECT
        ' 1" stands for no change.
        Sql(setup)
        ' Made once per test instance; Restart keeps using the same timer.
        If answerer Is Nothing Then
            answerer = New Timer With {.Interval = 100}
            answerer.Start()
        End If
        ' Show, not ShowDialog, so the test keeps control; a modal window opened while the form
        ' loads runs its own loop here, which is why the first test queues its answer before
        ' Start.
        form = New Form1
        form.Show()
    End Sub

    ''' <summary>
    ''' A new window on the same database, used to check what was stored.
    ''' </summary>
    Private Sub Restart()
        form.Dispose()
        form = New Form1
        form.Show()
    End Sub

    Private Sub Answer(ParamArray actions As Action(Of Form)())
        ' Answers are used in the order given, one for each modal window that opens.
        Array.ForEach(actions, AddressOf answers.Enqueue)
    End Sub

    ' Each answer runs from the window's own message loop, so it may open and answer another one.
    Private Sub answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles answerer.Tick
        ' The last matching entry of OpenForms is the most recently opened modal window, so the
        ' innermost of nested dialogs is answered first.
        Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answering.Contains(f))
        If dialog Is Nothing Then Return
        answering.Add(dialog)
        ' With nothing queued, the window is recorded and closed through its DialogResult; it
        ' stays in answering so it is never picked again.
        If answers.Count = 0 Then
            unanswered.Add(dialog.Text)
            dialog.DialogResult = DialogResult.Cancel
            Return
        End If
        Dim action = answers.Dequeue()
        ' The window is only removed from answering after its whole action returns, so windows the
        ' action opens are answered while this one is skipped.
        dialog.BeginInvoke(Sub()
                               action(dialog)
                               answering.Remove(dialog)
                           End Sub)
    End Sub

    ' Fills the window in, then clicks its button with this text.
    Private Shared Function Click(ByVal text As String, Optional ByVal fill As Action(Of Form) = Nothing) As Action(Of Form)
        ' Fill runs before the click, so the button's handler reads the filled values; First
        ' throws if no button has exactly this text, failing the test.
        Return Sub(dialog)
                   fill?.Invoke(dialog)
                   Controls(dialog).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
               End Sub
    End Function

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Walks the tree depth first, each control followed by its descendants, so buttons inside
        ' group boxes and panels are found too.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    ' The text of a message box, which Mono keeps in a field of its own.
    Private Shared Function Message(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
    End Function

    Private Function Boxes() As String()
        ' The six detail boxes in order: server, realm list, race, class, nickname, password; the
        ' realm name is not among them.
        Return {form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text, form.TextBox5.Text, form.TextBox6.Text}
    End Function

    <Fact>
    Public Sub FirstStartOpensPreferencesAndClearsTheFlagEvenOnCancel()
        Answer(Click("Cancel"))
        Start("SELECT 1")
        Assert.Equal("WoW přepínač realmů pro Windows Vista", form.Text)
        Assert.Equal(False, Sql("SELECT firstRun FROM preferences"))
        Assert.Equal("", Sql("SELECT folder FROM preferences"))
    End Sub

    <Fact>
    Public Sub StartShowsTheRealmsAndRestoresTheActiveOneInTheStoredLanguage()
        ' The combo box shows the stored active realm while the list selects the first realm,
        ' Alpha, whose details fill the boxes; Play is shown and Activate hidden because the
        ' chosen realm is already active.
        Start(TwoRealms & "; UPDATE preferences SET active='Beta'; UPDATE jazyk SET jazyk='en'")
        Assert.Equal("WoW Realm Changer for Windows Vista", form.Text)
        Assert.Equal({"Alpha", "Beta"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal("Beta", form.ComboBox1.SelectedItem)
        Assert.True(form.Button2.Visible)
        Assert.False(form.Button1.Visible)
        Assert.Equal({"alpha.org", "logon.alpha.org", "Orc", "Warrior", "thrall", "a1"}, Boxes())
    End Sub

    <Fact>
    Public Sub PickingARealmFillsTheBoxes()
        Start(TwoRealms)
        ' Setting SelectedItem raises the selection change that refills the boxes.
        form.ListBox1.SelectedItem = "Beta"
        Assert.Equal({"beta.org", "logon.beta.org", "Human", "Mage", "jaina", "b2"}, Boxes())
    End Sub

    <Fact>
    Public Sub NewRealmIsAddedOnOkAndNotOnCancel()
        Start(TwoRealms)
        Dim fill = Sub(dialog As Form)
                       Dim d = DirectCast(dialog, Dialog1)
                       d.TextBox1.Text = "Gamma" : d.TextBox2.Text = "gamma.org" : d.TextBox3.Text = "logon.gamma.org"
                       d.TextBox4.Text = "Elf" : d.TextBox5.Text = "Rogue" : d.TextBox6.Text = "valeera" : d.TextBox7.Text = "g3"
                   End Sub
        Answer(Click("Cancel", fill))
        form.SetNewRealmToolStripMenuItem.PerformClick()
        Assert.Equal(2L, Sql("SELECT COUNT(*) FROM realms"))
        Answer(Click("OK", fill))
        form.SetNewRealmToolStripMenuItem.PerformClick()
        Assert.Contains("Gamma", form.ListBox1.Items.Cast(Of String))
        Assert.Contains("Gamma", form.ComboBox1.Items.Cast(Of String))
        form.ListBox1.SelectedItem = "Gamma"
        Assert.Equal({"gamma.org", "logon.gamma.org", "Elf", "Rogue", "valeera", "g3"}, Boxes())
    End Sub

    <Fact>
    Public Sub DeleteRealmRemovesItOnYesOnlyAndEmptiesTheBoxesAfterTheLast()
        Start(TwoRealms)
        ' No keeps both realms; each Yes is followed by an OK for the message box that comes after
        ' deleting.
        Answer(Click("No"))
        form.DeleteRealmToolStripMenuItem.PerformClick()
        Assert.Equal({"Alpha", "Beta"}, form.ListBox1.Items.Cast(Of String))
        Answer(Click("Yes"), Click("OK"))
        form.DeleteRealmToolStripMenuItem.PerformClick()
        Assert.Equal({"Beta"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal({"beta.org", "logon.beta.org", "Human", "Mage", "jaina", "b2"}, Boxes())
        Answer(Click("Yes"), Click("OK"))
        form.DeleteRealmToolStripMenuItem.PerformClick()
        Assert.Empty(form.ListBox1.Items)
        ' After the last realm is gone, every box is blank and the table is empty.
        Assert.Equal({"", "", "", "", "", ""}, Boxes())
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM realms"))
    End Sub

    <Fact>
    Public Sub PreferencesSearchOffersRealmlistAndOnlyOkStoresTheFolder()
        Start(TwoRealms)
        Dim shown As String = Nothing
        ' Before any folder is stored, Preferences offers a searched path ending in World of
        ' Warcraft, and Cancel stores nothing.
        Answer(Click("Cancel", Sub(dialog) shown = DirectCast(dialog, Dialog2).TextBox1.Text))
        form.PreferencesToolStripMenuItem.PerformClick()
        Assert.EndsWith("World of Warcraft", shown)
        Assert.Equal("", Sql("SELECT folder FROM preferences"))

        ' Button1 opens the folder browser and then a message box, answered OK and Yes; these
        ' answers are queued inside the action so they come after it, and Yes leads to
        ' realmlist.wtf in the folder.
        Answer(Sub(dialog)
                   Dim d = DirectCast(dialog, Dialog2)
                   d.FolderBrowserDialog1.SelectedPath = folder
                   Answer(Click("OK"), Click("Yes"))
                   d.Button1.PerformClick()
                   Click("OK")(d)
               End Sub)
        form.PreferencesToolStripMenuItem.PerformClick()
        Assert.Equal(folder, Sql("SELECT folder FROM preferences"))
        Assert.True(File.Exists(Path.Combine(folder, "realmlist.wtf")))

        ' Once saved, the stored folder is what Preferences shows.
        Answer(Click("Cancel", Sub(dialog) shown = DirectCast(dialog, Dialog2).TextBox1.Text))
        form.PreferencesToolStripMenuItem.PerformClick()
        Assert.Equal(folder, shown)
    End Sub

    <Fact>
    Public Sub EachLanguageRelabelsTheWindowAndStaysForTheNextStart()
        Start(TwoRealms)
        Dim titles = {"WoW přepínač realmů pro Windows Vista", "WoW Realm Changer for Windows Vista", "WoW Adressenschalter für Windows Vista", "WoW prepínač realmov pre Windows Vista"}
        Dim items = {form.CzechToolStripMenuItem, form.EnglishToolStripMenuItem, form.GermanToolStripMenuItem, form.SlovakToolStripMenuItem}
        ' Starting with English makes the switch back to Czech a visible change; ending on Slovak
        ' shows that the last choice, group box labels included, survives Restart.
        For Each i In {1, 0, 2, 3}
            items(i).PerformClick()
            Assert.Equal(titles(i), form.Text)
        Next
        Restart()
        Assert.Equal(titles(3), form.Text)
        Assert.Equal("Aktívny realm:", form.GroupBox2.Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndCloses()
        Start(TwoRealms)
        Dim shown As String = Nothing
        ' The label ends with the assembly version, 1.0.0.0.
        Answer(Click("OK", Sub(dialog) shown = DirectCast(dialog, AboutBox1).Label1.Text))
        form.AboutToolStripMenuItem.PerformClick()
        Assert.EndsWith(" 1.0.0.0", shown)
    End Sub

    <Fact>
    Public Sub ActivateWritesRealmlistIntoTheFolderAndStoresTheRealm()
        ' Activate is hidden until a realm other than the active one is chosen; clicking it writes
        ' "set realmlist" with the realm's logon server, stores the realm, and swaps Activate for
        ' Play.
        Start(TwoRealms & "; UPDATE preferences SET folder='" & folder & "'")
        Assert.False(form.Button1.Visible)
        form.ComboBox1.SelectedItem = "Beta"
        Assert.True(form.Button1.Visible)
        form.Button1.PerformClick()
        Assert.Equal("set realmlist logon.beta.org", File.ReadAllText(Path.Combine(folder, "realmlist.wtf")).Trim())
        Assert.Equal("Beta", Sql("SELECT active FROM preferences"))
        Assert.False(form.Button1.Visible)
        Assert.True(form.Button2.Visible)
        Restart()
        Assert.Equal("Beta", form.ComboBox1.SelectedItem)
        Assert.True(form.Button2.Visible)
    End Sub

    <Fact>
    Public Sub ActivateWithoutFolderAsksAndNoWritesNothing()
        ' With no folder stored, Activate asks first; No clears the choice to index -1, hides
        ' Activate and stores nothing.
        Start(TwoRealms)
        form.ComboBox1.SelectedItem = "Beta"
        Answer(Click("No"))
        form.Button1.PerformClick()
        Assert.Equal(-1, form.ComboBox1.SelectedIndex)
        Assert.False(form.Button1.Visible)
        Assert.Equal("", Sql("SELECT active FROM preferences"))
    End Sub

    <Fact>
    Public Sub ActivateWithoutFolderAndYesWritesIntoTheFolderJustSaved()
        Start(TwoRealms)
        form.ComboBox1.SelectedItem = "Alpha"
        ' Yes opens Preferences, where the folder is typed in and OK saves it; activation then
        ' writes into that folder.
        Answer(Click("Yes"), Click("OK", Sub(dialog) DirectCast(dialog, Dialog2).TextBox1.Text = folder))
        form.Button1.PerformClick()
        Assert.Equal("set realmlist logon.alpha.org", File.ReadAllText(Path.Combine(folder, "realmlist.wtf")).Trim())
        Assert.Equal("Alpha", Sql("SELECT active FROM preferences"))
    End Sub

    <Fact>
    Public Sub PlayStartsTheGameFromTheFolderOrSaysItIsMissing()
        Start(TwoRealms & "; UPDATE preferences SET active='Alpha', folder='" & folder & "'")
        Dim shown As String = Nothing
        ' With no WoW.exe in the folder, Play shows the Czech message box.
        Answer(Click("OK", Sub(box) shown = Message(box)))
        form.Button2.PerformClick()
        Assert.Equal("V zadaném adresáři nebyl WoW.exe nalezen", shown)

        ' The copied game runs as its own process and writes WoW.log, so its line shows which
        ' realmlist.wtf it read after Beta was activated.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WoW.exe"), Path.Combine(folder, "WoW.exe"))
        form.ComboBox1.SelectedItem = "Beta"
        form.Button1.PerformClick()
        form.Button2.PerformClick()
        Dim log As String = Path.Combine(folder, "WoW.log")
        Dim waited = Stopwatch.StartNew()
        ' Waits at most 20 seconds; if the log never appears, ReadAllText throws and the test
        ' fails.
        Do Until File.Exists(log) OrElse waited.Elapsed.TotalSeconds > 20
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal("WoW.exe ran: set realmlist logon.beta.org", File.ReadAllText(log).Trim())
    End Sub

End Class
