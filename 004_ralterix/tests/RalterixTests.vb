Imports System.IO

Public Class RalterixTests

    ''' <summary>Lays out the game's Sim folder and clicks through steps 1 to 3 with its Sim.exe as Mono's file dialog gives it; returns the form at step 4.</summary>
    Private Shared Function Etape4(ByVal jeu As String, Optional ByVal hote As Boolean = False, Optional ByVal dc As Boolean = False) As Ralterix
        Directory.CreateDirectory(Path.Combine(jeu, "Sim", "Scenarios", "Multiplayer"))
        File.WriteAllText(Path.Combine(jeu, "Sim", "Sim.exe"), "")
        Dim form As New Ralterix()
        ' Show comes before any click because a control's Visible is only true once its form is
        ' shown, and the tests check which step is on screen through Frame Visible.
        form.Show()
        ' The game and host choices are made before leaving step 1, and the path is typed only at
        ' step 2, because choosing the game rewrites cheminjeu, as the first test shows.
        form._dc_1.Checked = dc
        form.host.Checked = hote
        form.suivant1.PerformClick()
        ' The path uses forward slashes and points at jeu/Sim/Sim.exe, so the game folder is jeu;
        ' the tests later look for Data, lisezmoi.txt and log.tmp directly under it.
        form.cheminjeu.Text = jeu & "/Sim/Sim.exe"
        form.suivant2.PerformClick()
        ' Callers read textdial right after this returns, so the update's outcome must already be
        ' written by the time this click returns.
        form.suivant3.PerformClick()
        Return form
    End Function

    ''' <summary>Goes on from step 4 to step 6 as the host (with the password and counts) or as a player.</summary>
    Private Shared Function Etape6(ByVal jeu As String, ByVal hote As Boolean, Optional ByVal motDePasse As String = "", Optional ByVal dd As String = "", Optional ByVal ss As String = "") As Ralterix
        ' This is set before Etape4 creates the form, so Mono's WebBrowser uses WebKit from the
        ' moment the form's controls are made.
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Dim form As Ralterix = Etape4(jeu, hote)
        form.suivant4.PerformClick()
        ' A player leaves the password and both counts empty; only the host fills them.
        form.pass.Text = motDePasse
        form.DD.Text = dd
        form.SS.Text = ss
        ' Button3 leaves step 5, and callers read infoscarte1, infoscarte2 and RUN right after it.
        form.Button3.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub OpensAtStepOneAndChoosingTheGameSetsItsPath()
        Using form As New Ralterix()
            form.Show()
            Assert.True(form.Frame2.Visible)
            Assert.Equal("Etape 1/6", form.Frame2.Text)
            Assert.True(form._sh2_0.Checked)
            ' Silent Hunter II is preselected, and its path is the default Windows install
            ' location.
            Assert.Equal("C:\Program Files\SSI\Silent Hunter II\Sim\Sim.exe", form.cheminjeu.Text)
            Assert.True(form.suivant1.Enabled)
            form._dc_1.Checked = True
            Assert.Equal("C:\Program Files\Destroyer Command\Sim\Sim.exe", form.cheminjeu.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDownloadsMissingAndChangedFilesOnly()
        Using serveur As New ServeurMaj()
            Environment.SetEnvironmentVariable("http_proxy", Nothing) ' the update reaches its server over https alone
            Dim jeu As String = ServeurMaj.Temporaire()
            Dim sh2 As String = Path.Combine(serveur.Dossier, "sh2")
            Directory.CreateDirectory(Path.Combine(jeu, "Data", "Ships"))
            File.Copy(Path.Combine(sh2, "lisezmoi.txt"), Path.Combine(jeu, "lisezmoi.txt"))
            ' Here lisezmoi.txt matches the server's copy, uboat.dsf differs because "17" became
            ' "18", and config.ini is absent. Only the missing file and the changed file make up
            ' the "2 fichier(s)".
            File.WriteAllText(Path.Combine(jeu, "Data", "Ships", "uboat.dsf"), File.ReadAllText(Path.Combine(sh2, "Data", "Ships", "uboat.dsf")).Replace("17", "18"))
            Using form As Ralterix = Etape4(jeu)
                Assert.Contains("Installation OK", form.textdial.Lines)
                Assert.Contains("2 fichier(s) mis à jour.", form.textdial.Text)
                Assert.True(form.suivant4.Enabled)
            End Using
            ' The unchanged lisezmoi.txt is checked too, so the update must not have altered it.
            For Each fichier As String In {Path.Combine("Data", "config.ini"), Path.Combine("Data", "Ships", "uboat.dsf"), "lisezmoi.txt"}
                Assert.Equal(File.ReadAllBytes(Path.Combine(sh2, fichier)), File.ReadAllBytes(Path.Combine(jeu, fichier)))
            Next
            ' log.tmp must not be left behind in the game folder after the update.
            Assert.False(File.Exists(Path.Combine(jeu, "log.tmp")))
        End Using
    End Sub

    <Fact>
    Public Sub DestroyerCommandUpdatesFromItsOwnServerFolder()
        Using serveur As New ServeurMaj()
            Dim jeu As String = ServeurMaj.Temporaire()
            ' Only an empty Data folder exists, so every file in the dc folder is missing and all
            ' three count as updated.
            Directory.CreateDirectory(Path.Combine(jeu, "Data"))
            Using form As Ralterix = Etape4(jeu, dc:=True)
                Assert.Contains("3 fichier(s) mis à jour.", form.textdial.Text)
            End Using
            Assert.Equal(File.ReadAllBytes(Path.Combine(serveur.Dossier, "dc", "Data", "Ships", "fletcher.ddf")), File.ReadAllBytes(Path.Combine(jeu, "Data", "Ships", "fletcher.ddf")))
            ' uboat.dsf exists only on the sh2 side, so its absence shows that the dc folder alone
            ' was used.
            Assert.False(File.Exists(Path.Combine(jeu, "Data", "Ships", "uboat.dsf")))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateReportsFailureWhenNoServerAnswers()
        ' Both proxies point at a port that was free a moment ago and has no listener, so every
        ' request fails to connect.
        ServeurMaj.Proxy(ServeurMaj.PortLibre())
        Using form As Ralterix = Etape4(ServeurMaj.Temporaire())
            Assert.Contains("Echec Connection Serveur", form.textdial.Text)
            Assert.DoesNotContain("Installation OK", form.textdial.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HostGeneratesTheMapAndAPlayerInstallsIt()
        Using serveur As New ServeurMaj()
            Dim hote As String = ServeurMaj.Temporaire()
            ' The host uses the right password and asks for 3 destroyers and 2 submarines, and the
            ' generated carte.sdf must carry those counts.
            Using form As Ralterix = Etape6(hote, True, ServeurMaj.MotDePasse, "3", "2")
                Assert.StartsWith("Vous Etes le hosteur", form.infoscarte1.Text)
                Assert.Equal("La carte est téléchargée et installée , les joueurs peuvent cliquez sur Suivant", form.infoscarte2.Text)
                Assert.True(form.RUN.Enabled)
            End Using
            Dim carte As String = File.ReadAllText(Path.Combine(hote, "Sim", "Scenarios", "Multiplayer", "carte.sdf"))
            Assert.Contains("Destroyers=3", carte)
            Assert.Contains("SousMarins=2", carte)
            Dim joueur As String = ServeurMaj.Temporaire()
            ' https_proxy still points at the server, so the player's download goes through it.
            Environment.SetEnvironmentVariable("http_proxy", Nothing) ' the map reaches players over https alone
            Using form As Ralterix = Etape6(joueur, False)
                Assert.StartsWith("Attendez que le hosteur ait", form.infoscarte1.Text)
                Assert.Equal("La carte est téléchargée et installée.", form.infoscarte2.Text)
                Assert.True(form.RUN.Enabled)
            End Using
            ' The player's map must match the host's map text exactly.
            Assert.Equal(carte, File.ReadAllText(Path.Combine(joueur, "Sim", "Scenarios", "Multiplayer", "carte.sdf")))
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordOrNoMapShowsTheErrorAndGoStaysDisabled()
        Using serveur As New ServeurMaj()
            ' On a fresh server no host has generated a map yet, so the player's download fails.
            Using form As Ralterix = Etape6(ServeurMaj.Temporaire(), False)
                Assert.Equal("Erreur de téléchargement de la carte, cliquez sur précèdent pour recommencer", form.infoscarte2.Text)
                Assert.False(form.RUN.Enabled)
            End Using
            Dim hote As String = ServeurMaj.Temporaire()
            ' The wrong password "faux" must fail generation and leave no carte.sdf behind.
            Using form As Ralterix = Etape6(hote, True, "faux", "3", "2")
                Assert.Equal("Erreur de Generation de la carte, cliquez sur precedent pour recommencer", form.infoscarte2.Text)
                Assert.False(form.RUN.Enabled)
            End Using
            Assert.False(File.Exists(Path.Combine(hote, "Sim", "Scenarios", "Multiplayer", "carte.sdf")))
        End Using
    End Sub

    <Fact>
    Public Sub PrecedentGoesBackOneStepAtATime()
        ' With no server answering, steps 6 and 7 still show, so the back buttons can be walked
        ' from the last step down to step 1.
        ServeurMaj.Proxy(ServeurMaj.PortLibre())
        Using form As Ralterix = Etape6(ServeurMaj.Temporaire(), False)
            ' Frame2 through Frame7 hold steps 1 through 6 (Frame2 is titled "Etape 1/6"), so each
            ' back click shows the frame one number lower.
            Assert.True(form.Frame7.Visible)
            form.Button4.PerformClick()
            Assert.True(form.frame6.Visible)
            form.Button2.PerformClick()
            Assert.True(form.Frame5.Visible)
            form.precedent3.PerformClick()
            Assert.True(form.Frame4.Visible)
            Assert.EndsWith("6. Cliquez sur l'ancre et le jeu commence.", form.RichTextBox1.Text)
            form.precedent2.PerformClick()
            Assert.True(form.Frame3.Visible)
            form.precedent1.PerformClick()
            Assert.True(form.Frame2.Visible)
            ' All later frames must be hidden again, not just covered by Frame2.
            Assert.False(form.Frame7.Visible Or form.frame6.Visible Or form.Frame5.Visible Or form.Frame4.Visible Or form.Frame3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub GoStartsTheGameShellFromTheGameFolder()
        Using serveur As New ServeurMaj()
            Dim jeu As String = ServeurMaj.Temporaire()
            Directory.CreateDirectory(Path.Combine(jeu, "Shell"))
            ' The test expects the Shell.exe started from jeu\Shell to write lancement.txt in the
            ' game folder, with the map contents.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Shell.exe"), Path.Combine(jeu, "Shell", "Shell.exe"))
            Dim trace As String = Path.Combine(jeu, "lancement.txt")
            Using form As Ralterix = Etape6(jeu, True, ServeurMaj.MotDePasse, "5", "1")
                form.RUN.PerformClick()
                ' The loop polls at most 300 × 100 ms, which is 30 seconds, and stops as soon as
                ' the file appears.
                For essai As Integer = 1 To 300
                    If File.Exists(trace) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
            End Using
            ' The file can appear before it has been fully written, so the test waits a further
            ' 500 ms before reading it.
            Threading.Thread.Sleep(500)
            Assert.Contains("Destroyers=5", File.ReadAllText(trace))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' There is no Using block here because Button1 itself must dispose the form, and
        ' IsDisposed checks that it did.
        Dim form As New Ralterix()
        form.Show()
        form.Button1.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
