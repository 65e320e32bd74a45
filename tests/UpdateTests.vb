Imports KrEditor_Mini_1_9_5

''' <summary>
''' The update check through UpdateCheck and the stand-in of the update library, with a folder of
''' the test as the update server and another as the home folder.
''' </summary>
Public Class UpdateTests

    Private ReadOnly Heim As String = IO.Path.Combine(IO.Path.GetTempPath(), "kreditor-update-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As String = IO.Path.Combine(Heim, "server")

    ''' <summary>
    ''' Writes a server folder with a 1.9.6 release under the program's own key ID and a shell
    ''' script as update file, stores the installed version in the home folder's Settings.ini, then
    ''' points HOME and KREDITOR_UPDATE_SERVER at these folders.
    ''' </summary>
    Private Sub Einrichten(Installiert As String)
        IO.Directory.CreateDirectory(Server)
        IO.Directory.CreateDirectory(IO.Path.Combine(Heim, ".kreditor-mini", "update"))
        IO.File.WriteAllText(IO.Path.Combine(Server, "Release.ini"), "[Update]" & vbLf & "KeyID=" & MainForm.m_lKeyID & vbLf & "Title=KrEditor Mini" & vbLf &
                             "Version=1.9.6" & vbLf & "ReleaseDate=01.12.2026" & vbLf & "UpdateFile=setup.sh" & vbLf)
        ' When started, the script only creates the file "installiert" in the home folder, which
        ' the download test waits for.
        IO.File.WriteAllText(IO.Path.Combine(Server, "setup.sh"), "#!/bin/sh" & vbLf & "touch """ & Heim & "/installiert""" & vbLf)
        IO.File.WriteAllText(IO.Path.Combine(Heim, ".kreditor-mini", "update", "Settings.ini"), "[Update]" & vbLf & "Version=" & Installiert & vbLf)
        Environment.SetEnvironmentVariable("HOME", Heim)
        Environment.SetEnvironmentVariable("KREDITOR_UPDATE_SERVER", Server)
    End Sub

    <Fact>
    Sub Gleiche_Version_ist_aktuell()
        Einrichten("1.9.6")
        Dim Modi As New List(Of Integer)
        Dim Uc As New UpdateCheck(MainForm.m_lKeyID, 0, MainForm.m_lKeyIDEx1, "")
        ' With installed and offered version both 1.9.6, the callback must run exactly twice, with
        ' modes 0 then 1.
        Assert.True(Uc.OpenUpdateSrv(Sub(t, m, Ordner) Modi.Add(m)))
        Assert.Equal({0, 1}, Modi)
        Assert.Equal("1.9.6", Uc.VersionStr)
    End Sub

    <Fact>
    Sub Neuere_Version_wird_angeboten_geladen_und_gestartet()
        Einrichten("1.9.5")
        Dim f = Hauptfenster()
        Dim Texte As New List(Of String)
        ' Merke wraps an answer so that Antworte also records each dialog's title, letting the
        ' test check which dialogs opened and in what order.
        Dim Merke = Function(Antwort As DialogResult) New Action(Of Form)(Sub(d As Form)
                                                                              Texte.Add(d.Text)
                                                                              d.DialogResult = Antwort
                                                                          End Sub)
        ' The answers are queued before the click because PerformClick blocks in the modal dialogs
        ' until the timer in Antworte closes them.
        Antworte(Merke(DialogResult.Yes), Merke(DialogResult.OK))
        f.NachUpdateSuchenToolStripMenuItem.PerformClick()
        Assert.Equal({"Bestätigen", "Bitte bestätigen"}, Texte)
        ' The downloaded size must match the script's byte count, and the copy must land in the
        ' Work folder.
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Server, "setup.sh")).Length, f.Uc.DownloadSize)
        Assert.True(IO.File.Exists(IO.Path.Combine(Heim, ".kreditor-mini", "update", "Work", "setup.sh")))
        Assert.Equal(3, f.Uc.Status)
        ' The started script runs on its own, so the test waits before looking for its marker
        ' file.
        Threading.Thread.Sleep(500)
        Assert.True(IO.File.Exists(IO.Path.Combine(Heim, "installiert")))
    End Sub

    <Fact>
    Sub Unbekannter_Schlüssel_wird_abgewiesen()
        Einrichten("1.9.5")
        ' Key ID 12345 differs from the one in Release.ini, so opening fails before any callback
        ' runs.
        Dim Uc As New UpdateCheck(12345UI, 0, 0UI, "")
        Assert.False(Uc.OpenUpdateSrv(Sub(t, m, Ordner) Assert.Fail("kein Rückruf")))
        Assert.Equal(2, Uc.ErrCode)
        Assert.Contains("Unbekannte Schlüssel-ID", Uc.ErrStr)
        Assert.False(Uc.SetAction(UpdateCheck.ACTION_DOWNLOAD_UPDATE_FILE))
        Assert.Equal(3, Uc.ErrCode)
    End Sub

End Class
