Imports System.IO

Public Class RalterixTests

    ''' <summary>Clicks through steps 1 to 3 with the game's Sim.exe as Mono's file dialog gives it; returns the form at step 4.</summary>
    Private Shared Function Etape4(ByVal jeu As String) As Ralterix
        Dim form As New Ralterix()
        form.Show()
        form.suivant1.PerformClick()
        form.cheminjeu.Text = jeu & "/Sim/Sim.exe"
        form.suivant2.PerformClick()
        form.suivant3.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub OpensAtStepOneAndChoosingTheGameSetsItsPath()
        Using form As New Ralterix()
            form.Show()
            Assert.True(form.Frame2.Visible)
            Assert.Equal("Etape 1/6", form.Frame2.Text)
            Assert.True(form._sh2_0.Checked)
            Assert.Equal("C:\Program Files\SSI\Silent Hunter II\Sim\Sim.exe", form.cheminjeu.Text)
            Assert.True(form.suivant1.Enabled)
            form._dc_1.Checked = True
            Assert.Equal("C:\Program Files\Destroyer Command\Sim\Sim.exe", form.cheminjeu.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateDownloadsMissingAndChangedFilesOnly()
        Using serveur As New ServeurMaj()
            Dim jeu As String = ServeurMaj.Temporaire()
            Dim sh2 As String = Path.Combine(serveur.Dossier, "sh2")
            Directory.CreateDirectory(Path.Combine(jeu, "Data", "Ships"))
            File.Copy(Path.Combine(sh2, "lisezmoi.txt"), Path.Combine(jeu, "lisezmoi.txt"))
            File.WriteAllText(Path.Combine(jeu, "Data", "Ships", "uboat.dsf"), File.ReadAllText(Path.Combine(sh2, "Data", "Ships", "uboat.dsf")).Replace("17", "18"))
            Using form As Ralterix = Etape4(jeu)
                Assert.Contains("Installation OK", form.textdial.Text)
                Assert.Contains("2 fichier(s) mis à jour.", form.textdial.Text)
                Assert.True(form.suivant4.Enabled)
            End Using
            For Each fichier As String In {Path.Combine("Data", "config.ini"), Path.Combine("Data", "Ships", "uboat.dsf"), "lisezmoi.txt"}
                Assert.Equal(File.ReadAllBytes(Path.Combine(sh2, fichier)), File.ReadAllBytes(Path.Combine(jeu, fichier)))
            Next
            Assert.False(File.Exists(Path.Combine(jeu, "log.tmp")))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateReportsFailureWhenNoServerAnswers()
        ServeurMaj.Proxy(ServeurMaj.PortLibre())
        Using form As Ralterix = Etape4(ServeurMaj.Temporaire())
            Assert.Contains("Echec Connection Serveur", form.textdial.Text)
            Assert.DoesNotContain("Installation OK", form.textdial.Text)
        End Using
    End Sub
End Class
