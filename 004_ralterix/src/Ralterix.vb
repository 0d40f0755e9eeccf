Option Strict Off
Option Explicit On
''' <summary>
''' Form that runs a step-by-step wizard: each step is a panel from Frame2 to Frame7, and the
''' handlers move between steps by hiding one panel and showing the next.
''' </summary>
Friend Class Ralterix
	Inherits System.Windows.Forms.Form
	
	Private CheminFichier As String
	''' <summary>
	''' File name used as the open-dialog filter; either game radio button sets it to "sim.exe".
	''' </summary>
	Private nomfichier As String
	
	''' <summary>
	''' Base address for the update files, chosen in suivant3_Click from whichever game radio button
	''' is checked; the file list and each file are requested relative to it.
	''' </summary>
	Private web As String
	
	''' <summary>
	''' Outcome of the most recent DownloadPage call; every caller reads this field right after the
	''' call rather than the function's return value.
	''' </summary>
	Dim Done As Boolean

	''' <summary>
	''' Field layout matching the shell's folder-browse structure, with handles and pointers carried
	''' as Integer.
	''' </summary>
	Private Structure BROWSEINFO
		Dim hOwner As Integer
		Dim pidlRoot As Integer
		Dim pszDisplayName As String
		Dim lpszTitle As String
		Dim ulFlags As Integer
		Dim lpfn As Integer
		Dim lParam As Integer
		Dim iImage As Integer
	End Structure
	
	Private Declare Function SHGetPathFromIDList Lib "shell32.dll"  Alias "SHGetPathFromIDListA"(ByVal pidl As Integer, ByVal pszPath As String) As Integer
	Private Declare Function SHBrowseForFolder Lib "shell32.dll"  Alias "SHBrowseForFolderA"(ByRef lpBrowseInfo As BROWSEINFO) As Integer
	Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA"(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
	''' <summary>
	''' pCaller and lpfnCB are passed as 0, so the download runs with no owner object and no
	''' progress callback.
	''' </summary>
	Private Declare Function URLDownloadToFile Lib "urlmon" Alias "URLDownloadToFileA"(ByVal pCaller As Integer, ByVal szURL As String, ByVal szFileName As String, ByVal dwReserved As Integer, ByVal lpfnCB As Integer) As Integer
	
	''' <summary>
	''' Downloads into FileName &amp; ".maj" and swaps it in only on success, so a failed download
	''' leaves any existing file untouched; for example, "C:\Jeu\log.tmp" is first fetched as
	''' "C:\Jeu\log.tmp.maj".
	''' </summary>
	Public Function DownloadPage(ByVal URL As String, ByVal FileName As String) As Boolean
		Dim existant As String
		
		' The file, if it exists, is deleted and replaced only once the download has arrived beside it.
		existant = Dir(FileName)
		' Dir returns the bare file name when the file exists and an empty string otherwise.
		Debug.Print(existant)
		
		'Downloads the file.
		
		URLDownloadToFile(0, URL, FileName & ".maj", 0, 0)
		
		' Success is judged by whether the temporary file is present, not by the result code
		' returned from URLDownloadToFile.
		Done = Dir(FileName & ".maj") <> ""
		' The old file is deleted first because Rename fails when the target name already exists.
		If Done And existant <> "" Then Kill(FileName)
		If Done Then Rename(FileName & ".maj", FileName)
	End Function
	
	''' <summary>
	''' True when chemin resolves to a location under dossier; GetFullPath collapses "..\" segments
	''' first, so with dossier "C:\Jeu\" the path "C:\Jeu\..\Autre\a.dsf" becomes "C:\Autre\a.dsf"
	''' and gives False. An empty argument means the current directory, the prefix test ignores
	''' case, and any exception (invalid characters, for example) gives False.
	''' </summary>
	Private Function EstDansDossier(ByVal dossier As String, ByVal chemin As String) As Boolean
		Try
			Dim courant As String = "." & System.IO.Path.DirectorySeparatorChar
			Dim baseComplet As String = System.IO.Path.GetFullPath(If(dossier = "", courant, dossier))
			Dim cheminComplet As String = System.IO.Path.GetFullPath(If(chemin = "", courant, chemin))
			Return cheminComplet.StartsWith(baseComplet, StringComparison.OrdinalIgnoreCase)
		Catch ex As Exception
			Return False
		End Try
	End Function
	
	Private Sub parcourir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles parcourir.Click
		With OpenFileDialog1
			' Any dialog error jumps to the empty label at the end, leaving the text box as it
			' was.
			On Error GoTo Erreur_annul_ou_cancel
			
			.CheckFileExists = True
			
			.CheckPathExists = True
			
			.Title = "Sélection du fichier"
			
			' Filter text is "description|pattern", so both parts are the bare executable name.
			.Filter = nomfichier & "|" & nomfichier
			
			.InitialDirectory = cheminjeu.text
			
			' Presetting FileName means a cancelled dialog writes the same path back into the text
			' box.
			.FileName = cheminjeu.text
			
			.ShowDialog()
			
			cheminjeu.text = .FileName
			
		End With
		
		Exit Sub
		
Erreur_annul_ou_cancel: 
		
	End Sub
	
	Private Sub suivant2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles suivant2.Click
		Frame3.Visible = False
		Frame4.Visible = True
		
	End Sub
	
	''' <summary>
	''' Update step: it fetches the server's file list, compares each listed file with the local
	''' copy by size and, for some types, a byte sum, then re-downloads the ones that differ.
	''' suivant4 stays disabled until the step finishes.
	''' </summary>
	Private Sub suivant3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles suivant3.Click
		Frame4.Visible = False
		Frame5.Visible = True
		Me.suivant4.Enabled = False
		Dim v As Byte
		' Each array has indices 0 to 4500, so the file list is read into at most 4501 records.
		Dim ver(4500) As Object
        Dim somme As Object
        Dim dernier As Object
        Dim position As Integer
        Dim rapport As Object
		Dim indice As Object
		Dim taille As Object
		
		Dim filename_taille(4500) As Object
		Dim filename_path(4500) As Object
		Dim filename_ext As String
        Dim filename_nom(4500) As String
		Dim maj As Integer
		
		maj = 0
		
        ' Turns the chosen executable path into the install root: "C:\Jeu\Sim/Sim.exe" is
        ' normalised to "C:\Jeu\Sim\Sim.exe" and then trimmed to "C:\Jeu\".
        cheminjeu.text = Replace(cheminjeu.text, "Sim/Sim.exe", "Sim\Sim.exe")
        cheminjeu.text = Replace(cheminjeu.text, "Sim\Sim.exe", "")
        rapport = "Essai Connection Serveur" & Chr(13) & Chr(10)
        textdial.Text = rapport
        ' The handler runs on the UI thread, so the panel is refreshed explicitly to show progress
        ' before the blocking download.
        Frame5.Refresh()
        If _sh2_0.Checked Then
            web = "https://serveur-maj.example/sh2/"
        End If
        If _dc_1.Checked Then
            web = "https://serveur-maj.example/dc/"
        End If

        'telechargement file log.tmp , verif version et telecharger les differents fichiers
        DownloadPage(web & "log.tmp", cheminjeu.Text & "log.tmp")
        If Done Then
            rapport = rapport + "Connection Serveur OK" + Chr(13) + Chr(10) + "Vérification de votre installation" + Chr(13) + Chr(10)
            textdial.Text = rapport
            Frame5.Refresh()
            ' log.tmp holds comma-delimited records of four fields: relative folder, file name,
            ' checksum and size.
            FileOpen(1, cheminjeu.Text & "log.tmp", OpenMode.Input)

            indice = 0
            taille = 0
            Try
                While Not EOF(1)

                    ' Input reads one field at a time, so the four calls must stay in this order
                    ' to keep each record aligned.
                    Input(1, filename_path(indice))
                    Input(1, filename_nom(indice))
                    Input(1, ver(indice))
                    Input(1, filename_taille(indice))

                    indice = indice + 1
                End While
            Finally
                FileClose(1)
            End Try
            ' The list is deleted once parsed, so the next run always fetches a fresh copy.
            Kill(cheminjeu.Text & "log.tmp")
            'verifs

            dernier = indice - 1
            ' dernier is the last record index; an empty list gives -1 and the loop does not run.
            For indice = 0 To dernier

                textdial.Text = rapport & "Vérification fichier " & indice & "/" & dernier
                textdial.Refresh()
                ' Extension from the last three characters, uppercased: "carte.sdf" gives "SDF".
                filename_ext = UCase(Microsoft.VisualBasic.Right(filename_nom(indice), 3))
                ' Entries whose folder or full path resolve outside the install root are skipped
                ' before any folder is created or file written.
                If Not EstDansDossier(cheminjeu.Text, cheminjeu.Text & filename_path(indice)) Or Not EstDansDossier(cheminjeu.Text, cheminjeu.Text & filename_path(indice) & filename_nom(indice)) Then
                    Continue For
                End If
                If Dir(cheminjeu.Text & filename_path(indice), FileAttribute.Directory) = "" Then

                    MkDir(cheminjeu.Text & filename_path(indice))
                End If
                'Verif EXISTE
                If Dir(cheminjeu.Text & filename_path(indice) & filename_nom(indice), FileAttribute.Normal) = "" Then
                    ' A missing file gets a nonzero sum so that the test below compares it with
                    ' the listed checksum.
                    somme = 1
                Else
                    ' Opened in binary read mode so FileGet can read one byte at a time by
                    ' position.
                    FileOpen(2, cheminjeu.Text & filename_path(indice) & filename_nom(indice), OpenMode.Binary, OpenAccess.Read)
                    taille = FileLen(cheminjeu.Text & filename_path(indice) & filename_nom(indice))

                    ' The sum stays 0 for types that are not checksummed and when sizes differ,
                    ' leaving the size test to decide.
                    somme = 0

                    If filename_ext = "DSF" Or filename_ext = "DDF" Or filename_ext = "ADF" Or filename_ext = "UDF" Or filename_ext = "INI" Or filename_ext = "SDF" Then

                        'verification si version = version serveur

                        If taille = filename_taille(indice) Then
                            'verification de la taille 

                            For position = 1 To taille
                                ' Positions are 1-based; each byte is added to the sum, so bytes
                                ' 10, 20, 30 give 60.
                                FileGet(2, v, position)
                                somme = somme + v
                                ' Keeps the window responsive during long byte loops; it also lets
                                ' other clicks run mid-loop.
                                Application.DoEvents()
                            Next position
                        End If
                    End If
                    FileClose(2)
                End If

                ' And binds tighter than Or, so this reads (sum nonzero and different) or sizes
                ' differ; a local size of 100 against 120 listed forces a download, while matching
                ' size and sum are skipped.
                If somme > 0 And somme <> ver(indice) Or taille <> filename_taille(indice) Then

                    textdial.Text = rapport & "telechargement " & filename_nom(indice) & " en cours"
                    textdial.Refresh()

                    ' The server path mirrors the local relative path, and DownloadPage keeps the
                    ' old file if the download fails.
                    DownloadPage(web & filename_path(indice) & filename_nom(indice), cheminjeu.Text & filename_path(indice) & filename_nom(indice))
                    If Done Then
                        textdial.Text = rapport & "telechargement " & filename_nom(indice) & " reussi"
                        textdial.Refresh()
                        ' Counts successful replacements for the summary line.
                        maj = maj + 1

                    Else
                        textdial.Text = rapport & "telechargement " & filename_nom(indice) & " en echec"
                        textdial.Refresh()
                    End If

                End If

            Next indice
            rapport = rapport + "Installation OK" + Chr(13) + Chr(10)
            If maj > 0 Then rapport = rapport & maj & " fichier(s) mis à jour." & Chr(13) & Chr(10)

            textdial.Text = rapport
            textdial.Refresh()
        Else
            ' Going back and then forward runs this handler again and retries the connection.
            rapport = rapport + "Echec Connection Serveur" + Chr(13) + Chr(10) + "faite precedent puis suivant pour relancer la connection"

        End If

        textdial.Text = rapport

        ' Re-enabled whether or not the update succeeded.
        suivant4.Enabled = True
	End Sub
	
    ''' <summary>
    ''' Back from step 3 to step 2.
    ''' </summary>
    Private Sub precedent1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles precedent1.Click
        Frame3.Visible = False
        Frame2.Visible = True

    End Sub

    Private Sub precedent2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles precedent2.Click
        Frame4.Visible = False
        Frame3.Visible = True

    End Sub

    Private Sub precedent3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles precedent3.Click
        Frame5.Visible = False
        Frame4.Visible = True

    End Sub
	
	''' <summary>
	''' Forward from step 2 to step 3.
	''' </summary>
	Private Sub suivant1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles suivant1.Click
		Frame2.Visible = False
		Frame3.Visible = True
	End Sub
	
	''' <summary>
	''' Host and player see different instructions; only the host gets the count and password fields
	''' that Button3 sends to the server.
	''' </summary>
	Private Sub suivant4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles suivant4.Click
		Frame5.Visible = False
		frame6.Visible = True
		If host.Checked = True Then
			infoscarte1.Text = "Vous Etes le hosteur, entrer le nombre de DD et le mots de passe du générateur"
			nbdd.Visible = True
			password.Visible = True
			DD.Visible = True
			pass.Visible = True
			SS.Visible = True
			nbss.Visible = True
		Else
			infoscarte1.Text = "Attendez que le hosteur ait généré la carte pour appuyer sur SUIVANT"
			nbdd.Visible = False
			password.Visible = False
			DD.Visible = False
			pass.Visible = False
			SS.Visible = False
			nbss.Visible = False
		End If
		
	End Sub
	
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		frame6.Visible = False
		Frame5.Visible = True
	End Sub
	
	''' <summary>
	''' The host asks the server to generate a map and expects the page body to be exactly "OK"
	''' before downloading it; the other players only download it. RUN is enabled only after the map
	''' is installed.
	''' </summary>
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        frame6.Visible = False
        Frame7.Visible = True
        If host.Checked = True Then
            Dim genecarte As String
            ' Each field is escaped so that spaces or "&" cannot break the query; for example
            ' "a&b" becomes "a%26b".
            genecarte = "http://serveur-maj.example/multi/carte.php?pass=" & Uri.EscapeDataString(pass.Text) & "&dd=" & Uri.EscapeDataString(DD.Text) & "&ss=" & Uri.EscapeDataString(SS.Text)
            WebBrowser1.Navigate(genecarte)
            ' Waits for the page while pumping messages, so the rest of this handler runs only
            ' after navigation completes.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            If WebBrowser1.Document.Body.InnerHtml = "OK" Then
                ' The map goes under the install root, which suivant3_Click has already trimmed to
                ' end in a backslash.
                DownloadPage("https://serveur-maj.example/multi/carte.sdf", cheminjeu.Text & "Sim\Scenarios\Multiplayer\carte.sdf")
                If Done Then

                    infoscarte2.Text = "La carte est téléchargée et installée , les joueurs peuvent cliquez sur Suivant"
                    RUN.Enabled = True
                Else
                    infoscarte2.Text = "Erreur de Generation de la carte, cliquez sur precedent pour recommencer"

                End If

            Else
                infoscarte2.Text = "Erreur de Generation de la carte, cliquez sur precedent pour recommencer"
            End If
        Else

            ' Players fetch the same map file the host's request generated.
            DownloadPage("https://serveur-maj.example/multi/carte.sdf", cheminjeu.Text & "Sim\Scenarios\Multiplayer\carte.sdf")
            If Done Then

                infoscarte2.Text = "La carte est téléchargée et installée."
                RUN.Enabled = True
            Else
                infoscarte2.Text = "Erreur de téléchargement de la carte, cliquez sur précèdent pour recommencer"
            End If
        End If

    End Sub
	
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Frame7.Visible = False
		frame6.Visible = True
	End Sub
	
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Me.Close()
	End Sub
	
	Private Sub RUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RUN.Click
        ' Starts Shell\Shell.exe under the install root in a minimized, focused window.
        Shell(cheminjeu.Text & "Shell\Shell.exe", AppWinStyle.MinimizedFocus)

    End Sub
	
	''' <summary>
	''' Choosing a game enables the first step's Next button and presets a default executable path
	''' and the dialog filter.
	''' </summary>
	Private Sub _sh2_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _sh2_0.CheckedChanged
		
		' CheckedChanged also fires when a button is unchecked, so only the newly checked one
		' acts; Checked is resolved at run time because Option Strict is off.
		If sender.Checked Then
			
            suivant1.Enabled = True
            cheminjeu.Text = "C:\Program Files\SSI\Silent Hunter II\Sim\Sim.exe"
            nomfichier = "sim.exe"
		End If
	End Sub
	
	Private Sub _dc_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dc_1.CheckedChanged
		
		If sender.Checked Then
			
            suivant1.Enabled = True
            cheminjeu.Text = "C:\Program Files\Destroyer Command\Sim\Sim.exe"
            nomfichier = "sim.exe"
		End If
	End Sub
End Class
