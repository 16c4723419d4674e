' Stand-in for the game client (WoW.exe), which is not here. Put WoW.exe into the game folder set
' in Preferences; when Play starts it, it appends a line to WoW.log beside itself with the
' realmlist.wtf line it finds there, and exits.
Module WoW
    Sub Main()
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim realmlist As String = Path.Combine(folder, "realmlist.wtf")
        Dim seen As String = If(File.Exists(realmlist), File.ReadAllText(realmlist).Trim(), "no realmlist.wtf")
        File.AppendAllText(Path.Combine(folder, "WoW.log"), "WoW.exe ran: " & seen & Environment.NewLine)
    End Sub
End Module
