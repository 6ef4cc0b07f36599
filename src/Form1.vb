Imports System.IO
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Net
Imports System.Text


Public Class Form1

    Private Settings As My.MySettings = My.MySettings.Default
    ' Konstanten für die zu überprüfenden Dateinamen auf dem Server
    Private Const VersionFileName As String = "version.txt"
    Private Const ExeFileName As String = "magickey.exe"


    ' Variable zum Speichern des Pfades des vom Benutzer ausgewählten Bildes
    Private lastImagePath As String
    Private processedImageBitmap As Bitmap
    Private DesiredLength As Integer = 0
    Private BoxLength As Integer = 0
    ' Die URL zum Server mit der Update-Datei, gelesen aus My.Resources.uri
    Private UpdateServerUrl As String = My.Resources.uri.Trim()

    ' Flag, um sicherzustellen, dass die Prüfung nur einmal beim Start oder nach einer manuellen Option ausgeführt wird
    Private updateCheckCompleted As Boolean = False

    ' Deklarieren des Progress-Forms
    Private updateProgressWindow As UpdateProgressForm
    Private downloadStartTime As DateTime
    Private NumberOfPasswordsInBlock As Integer = Settings.BlockFinal ' Variable für die Blocklänge
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        DragPanel.AllowDrop = True
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.Text = Application.ProductName

        CheckBox1.Checked = Settings.BoxNummeric
        CheckBox2.Checked = Settings.BoxAlphaNummeric
        LengthBox.SelectedItem = Settings.PassLength


        ' Hinweis: Fehler bei Lindex = -1 oder Index außerhalb des Bereichs
        If Settings.Lindex >= 0 AndAlso Settings.Lindex < LengthBox.Items.Count Then
            LengthBox.SelectedIndex = Settings.Lindex
        Else
            LengthBox.SelectedIndex = 0 ' Standardwert setzen
        End If


        If Not updateCheckCompleted Then
            ' Führe die Update-Prüfung asynchron durch
            CheckForUpdatesAsync()
            ' Setze das Flag, damit sie nicht erneut ausgeführt wird, wenn das Formular später neu geladen wird (falls dies der Fall ist)
            updateCheckCompleted = True
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Gib die gespeicherten Bilder frei
        processedImageBitmap?.Dispose()
        Settings.BoxNummeric = CheckBox1.Checked
        Settings.BoxAlphaNummeric = CheckBox2.Checked
        Settings.PassLength = DesiredLength
        Settings.Lindex = LengthBox.SelectedIndex
        Settings.Save()
    End Sub

    ' Ereignis, wenn ein Element in das Panel hineingezogen wird
    Private Sub DragPanel_DragEnter(sender As Object, e As DragEventArgs) Handles DragPanel.DragEnter, Panel2.DragEnter, ImagePanel.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' Überprüfen, ob es eine Bilddatei ist
            If files.Length > 0 AndAlso IsImageFile(files(0)) Then
                e.Effect = DragDropEffects.Copy ' Oder DragDropEffects.Move, je nach Bedarf
                InfoLabel.Text = "Bild ablegen..."
            Else
                e.Effect = DragDropEffects.None ' Zeigt an, dass das Ablegen nicht erlaubt ist
                InfoLabel.Text = "Kein gültiges Bild."
            End If
        Else
            e.Effect = DragDropEffects.None
            InfoLabel.Text = "Keine Datei."
        End If
    End Sub

    ' Ereignis, wenn ein Element in das Panel abgelegt wird
    Private Sub DragPanel_DragDrop(sender As Object, e As DragEventArgs) Handles DragPanel.DragDrop, ImagePanel.DragDrop
        Dim files() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

        If files.Length > 0 AndAlso IsImageFile(files(0)) Then
            Try
                ' Den Bildpfad speichern
                lastImagePath = files(0)

                ' Für visuelles Feedback in der InfoLabel anzeigen
                InfoLabel.Text = "Bild geladen: " & Path.GetFileName(lastImagePath)

                ' Bild laden und für den Testbereich vorbereiten
                Dim newProcessedBitmap As Bitmap
                Using originalImage As Image = Image.FromFile(lastImagePath)
                    ' Fester Zielbereich von 256x256 Pixel
                    newProcessedBitmap = New Bitmap(256, 256)
                    Using g As Graphics = Graphics.FromImage(newProcessedBitmap)
                        g.DrawImage(originalImage, 0, 0, 256, 256)
                    End Using

                    ' Das Bild in Graustufen umwandeln
                    For y As Integer = 0 To newProcessedBitmap.Height - 1
                        For x As Integer = 0 To newProcessedBitmap.Width - 1
                            Dim pixelColor As Color = newProcessedBitmap.GetPixel(x, y)
                            ' Berechnen des Graustufenwerts mit den Gewichtungen
                            Dim grayValue As Integer = CInt(pixelColor.R * 0.299 + pixelColor.G * 0.587 + pixelColor.B * 0.114)
                            ' Den neuen Graustufen-Farbwert setzen
                            newProcessedBitmap.SetPixel(x, y, Color.FromArgb(grayValue, grayValue, grayValue))
                        Next
                    Next
                End Using

                ' Das alte Bitmap-Objekt ersetzen und das graustufige Bild anzeigen
                processedImageBitmap?.Dispose() ' Vorhandenes Bitmap freigeben, falls vorhanden
                processedImageBitmap = newProcessedBitmap

                ' Das Originalbild im ImagePanel und das graustufige Bild im DragPanel anzeigen
                Dim oldImage As Image = ImagePanel.BackgroundImage
                ImagePanel.BackgroundImage = Image.FromFile(lastImagePath)
                oldImage?.Dispose() ' Vorheriges Originalbild freigeben
                ImagePanel.BackgroundImageLayout = ImageLayout.Zoom ' Stellt sicher, dass es ins 256x256 Feld passt
                DragPanel.BackgroundImage = processedImageBitmap
                DragPanel.BackgroundImageLayout = ImageLayout.Zoom ' Stellt sicher, dass das graue Bild ins 256x256 Feld passt

                ' Die Schaltfläche zum Generieren freigeben
                CalcButton.Enabled = True
                PassLabel.Text = "Bild erfolgreich geladen. Klicken Sie auf 'Passwörter generieren'." ' Vorherige Label für bessere Lesbarkeit bereinigen
                Mlabel.Visible = True
                OLabel.Visible = True
            Catch ex As Exception
                PassLabel.Text = "Fehler beim Laden des Bildes: " & ex.Message
                CalcButton.Enabled = False ' Schaltfläche deaktivieren, falls das Laden fehlschlägt
                lastImagePath = Nothing ' Pfad zurücksetzen
            End Try
        End If
    End Sub

    ' Hilfsfunktion, um zu prüfen, ob es sich um eine Bilddatei handelt
    Private Function IsImageFile(filePath As String) As Boolean
        Dim ext As String = Path.GetExtension(filePath).ToLower()
        Return ext = ".jpg" OrElse ext = ".jpeg" OrElse ext = ".png" OrElse ext = ".bmp" OrElse ext = ".gif"
    End Function

    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        ' Clear previous passwords
        PassBox.Text = String.Empty
        If lastImagePath Is Nothing OrElse Not File.Exists(lastImagePath) Then
            InfoLabel.Text = "Bitte zuerst ein Bild laden."
            Return
        End If

        Dim numberOfPasswords As Integer

        numberOfPasswords = Settings.BlockFinal

        If CbGenerateBlock.Checked = True Then
            numberOfPasswords = Settings.BlockFinal
        Else
            numberOfPasswords = 1
        End If
        Dim isblock As Boolean = False
        ' Ensure cbGenerateBlock exists and is checked
        If Me.Controls.ContainsKey("cbGenerateBlock") AndAlso DirectCast(Me.Controls("cbGenerateBlock"), CheckBox).Checked Then
            isblock = True
        End If

        If isblock Then
            numberOfPasswords = Settings.BlockFinal
        End If

        Dim numericMode As Boolean = CheckBox1.Checked ' 1 = numeric, 0 = alphanumeric

        For i As Integer = 1 To numberOfPasswords

            GenerateAndDisplaySinglePassword(numericMode)
        Next
        InfoLabel.Text = $"Passwörter generiert: {numberOfPasswords}"

    End Sub

    ' Helper subroutine to generate and display a single password
    Private Sub GenerateAndDisplaySinglePassword(numericMode As Boolean)
        Dim processedBitmap As Bitmap = Nothing
        Try
            ' Process image and embed timestamp
            processedBitmap = ProcessAndEmbedTimestamp(lastImagePath, 256, 256)
            Dim hashBytes As Byte() = CalculateSHA256Hash(processedBitmap)
            InfoLabel.Text = "Generiere Passwörter..."

            Dim generatedPassword As String
            If numericMode Then
                generatedPassword = GenerateNumericPasswordFromHash(hashBytes, DesiredLength)
            Else
                Dim includeSpecialChars As Boolean = True ' Default to include special characters for alphanumeric
                generatedPassword = GenerateAlphanumericPasswordFromHash(hashBytes, DesiredLength, includeSpecialChars)
            End If

            If generatedPassword.Length < 8 Then
                MessageBox.Show("Ein generiertes Passwort ist zu kurz. Bitte die Länge anpassen. (Länge: " & generatedPassword.Length & ")", "Warnung", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            If String.IsNullOrWhiteSpace(PassBox.Text) Then
                PassBox.Text = generatedPassword
            Else
                PassBox.AppendText(Environment.NewLine & generatedPassword)
            End If

            Savetxt.Enabled = True ' Enable save button after first successful generation
        Catch ex As Exception
            PassLabel.Text = "Fehler bei der Passwortgenerierung: " & ex.Message
        Finally
            If processedBitmap IsNot Nothing Then processedBitmap.Dispose()
        End Try
    End Sub

    ' Function to generate an alphanumeric password.
    Private Function GenerateAlphanumericPasswordFromHash(hashBytes As Byte(), targetLength As Integer, includeSpecialChars As Boolean) As String
        Dim passwordBuilder As New StringBuilder()
        Dim lowercaseChars As String = "abcdefghijklmnopqrstuvwxyz"
        Dim uppercaseChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Dim numericChars As String = "0123456789"
        Dim specialChars As String = Settings.SpecialChar

        Dim charPool As New StringBuilder()
        charPool.Append(lowercaseChars)
        charPool.Append(uppercaseChars)
        charPool.Append(numericChars)
        If includeSpecialChars Then
            charPool.Append(specialChars)
        End If

        Dim charPoolString As String = charPool.ToString()

        ' Derive each character from the full image hash using a SHA-256 based counter stream
        Dim counter As Integer = 0

        For i As Integer = 1 To targetLength
            Dim randomIndex As Integer = NextIndexFromHash(hashBytes, counter, charPoolString.Length)
            passwordBuilder.Append(charPoolString(randomIndex))
        Next

        Return passwordBuilder.ToString()
    End Function


    ' Function to process an image: convert it to a 256x256 grayscale image and embed a timestamp.
    ' This function returns the processed Bitmap, which is then hashed for password generation.
    Private Function ProcessAndEmbedTimestamp(imagePath As String, targetWidth As Integer, targetHeight As Integer) As Bitmap
        Using originalImage As Image = Image.FromFile(imagePath)
            Dim processedBitmap As New Bitmap(targetWidth, targetHeight)

            ' Step 1: Convert the image to grayscale.
            Using g As Graphics = Graphics.FromImage(processedBitmap)
                g.DrawImage(originalImage, 0, 0, targetWidth, targetHeight)
            End Using

            ' Manual grayscale conversion
            For y As Integer = 0 To processedBitmap.Height - 1
                For x As Integer = 0 To processedBitmap.Width - 1
                    Dim pixelColor As Color = processedBitmap.GetPixel(x, y)
                    Dim grayValue As Integer = CInt(pixelColor.R * 0.299 + pixelColor.G * 0.587 + pixelColor.B * 0.114)
                    processedBitmap.SetPixel(x, y, Color.FromArgb(grayValue, grayValue, grayValue))
                Next
            Next

            ' Step 2: Create a timestamp and embed it in the image.
            Dim currentTime As DateTime = DateTime.Now
            Dim ticksInMilliseconds As Long = CLng(currentTime.Ticks / TimeSpan.TicksPerMillisecond)
            Dim timestampBytes() As Byte = BitConverter.GetBytes(ticksInMilliseconds)

            Dim rng As New Random()
            Dim startX As Integer
            Dim startY As Integer

            Dim maxCharsPerRow As Integer = processedBitmap.Width
            Dim totalRows As Integer = processedBitmap.Height

            If timestampBytes.Length >= maxCharsPerRow Then
                startX = 0
            Else
                startX = rng.Next(0, maxCharsPerRow - timestampBytes.Length)
            End If

            startY = rng.Next(0, totalRows)

            Dim currentX As Integer = startX
            Dim currentY As Integer = startY

            ' Embed the timestamp bytes directly as grayscale values
            For Each byteValue As Byte In timestampBytes
                If currentY >= totalRows Then Exit For
                Dim embeddedColor As Color = Color.FromArgb(byteValue, byteValue, byteValue)
                processedBitmap.SetPixel(currentX, currentY, embeddedColor)
                currentX += 1
                If currentX >= maxCharsPerRow Then
                    currentX = 0
                    currentY += 1
                End If
            Next

            ' Return a clone of the processed bitmap and free the working one
            Dim clonedBitmap As Bitmap = CType(processedBitmap.Clone(), Bitmap)
            processedBitmap.Dispose()
            Return clonedBitmap
        End Using
    End Function

    ' Function to calculate the SHA-256 hash of the image data. Returns the raw hash bytes.
    Private Function CalculateSHA256Hash(sourceBitmap As Bitmap) As Byte()
        Using hasher As SHA256 = SHA256.Create()
            Using stream As New MemoryStream()
                sourceBitmap.Save(stream, System.Drawing.Imaging.ImageFormat.Bmp)
                stream.Position = 0
                Return hasher.ComputeHash(stream)
            End Using
        End Using
    End Function

    ' Function to generate a numeric password from the hash bytes.
    ' Each digit is derived from the full hash using a SHA-256 based counter stream.
    Private Function GenerateNumericPasswordFromHash(hashBytes As Byte(), targetLength As Integer) As String
        Dim passwordBuilder As New StringBuilder()

        Dim counter As Integer = 0

        For i As Integer = 1 To targetLength
            ' Generate a digit between 0 and 9
            Dim randomDigit As Integer = NextIndexFromHash(hashBytes, counter, 10)
            passwordBuilder.Append(randomDigit.ToString())
        Next
        Return passwordBuilder.ToString()
    End Function

    ' Derives an index from 0 to maxValue - 1 from the hash and a running counter, without modulo bias.
    Private Function NextIndexFromHash(hashBytes As Byte(), ByRef counter As Integer, maxValue As Integer) As Integer
        Dim limit As Integer = 65536 - (65536 Mod maxValue)
        Using hasher As SHA256 = SHA256.Create()
            Do
                Dim input(hashBytes.Length + 3) As Byte
                Buffer.BlockCopy(hashBytes, 0, input, 0, hashBytes.Length)
                Buffer.BlockCopy(BitConverter.GetBytes(counter), 0, input, hashBytes.Length, 4)
                counter += 1
                Dim value As Integer = BitConverter.ToUInt16(hasher.ComputeHash(input), 0)
                If value < limit Then Return value Mod maxValue
            Loop
        End Using
    End Function

    Private Sub PassBox_TextChanged(sender As Object, e As EventArgs) Handles PassBox.TextChanged
        ' Set cursor to the end and scroll to caret
        PassBox.SelectionStart = PassBox.Text.Length
        PassBox.ScrollToCaret()
    End Sub


    Private Sub KopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Kopieren.Click
        If PassBox.SelectedText.Length > 0 Then
            Clipboard.SetText(PassBox.SelectedText)
        End If
    End Sub

    Private Sub AusschneidenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Ausschneiden.Click
        If PassBox.SelectedText.Length > 0 Then
            Clipboard.SetText(PassBox.SelectedText)
            PassBox.SelectedText = String.Empty
        End If
    End Sub


    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Kopieren.Enabled = PassBox.SelectedText.Length > 0
        Ausschneiden.Enabled = (PassBox.SelectedText.Length > 0 AndAlso Not PassBox.ReadOnly)
    End Sub

    'Checkbox Changed

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            CheckBox1.Checked = False
            CalcButton.Text = "Passwörter erstellen (alphanumerisch)"
            SpecialBox1.Enabled = True
            SpecialBox2.Enabled = True
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            CheckBox2.Checked = False
            CalcButton.Text = "Passwörter erstellen (numerisch)"
        End If
    End Sub
    'Button3
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        PassBox.Clear()
    End Sub

    Private Sub LengthBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LengthBox.SelectedIndexChanged

        ' Überprüfen, ob die Auswahl eine gültige Zahl enthält
        For i As Integer = 0 To LengthBox.Items.Count - 1

            If (LengthBox.SelectedItem.ToString() = LengthBox.Items(i).ToString()) Then
                Try

                    ' Und lediglich wenn sich die Längenauswahl aendert
                    DesiredLength = CInt(LengthBox.SelectedItem.ToString)
                    Settings.PassLength = DesiredLength
                    Settings.Lindex = i
                Catch ex As Exception
                    InfoLabel.Text = "Ungültige Passworlänge ausgewählt. Standardlänge 8 wird verwendet."
                End Try
            End If

        Next
    End Sub



    'Button "ALLES KOPIEREN"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If PassBox.Text.Length > 0 Then
            Clipboard.SetText(PassBox.Text)
            PassLabel.Text = "Alle Passwört in die Zwischenablage kopiert."
        End If
    End Sub





    'Beenden
    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoToolStripMenuItem.Click
        ' Bestimme die Version der Anwendung
        Dim appName As String = Application.ProductName
        Dim appVersion As String = Application.ProductVersion ' Gibt die Versionsnummer aus den Assembly-Informationen zurück

        ' Bestimme die Erstellungsdatum der Anwendung
        Dim appDate As String = System.IO.File.GetCreationTime(Application.ExecutablePath).ToString("dd.MM.yyyy HH:mm:ss") ' Erstellungsdatum der .exe-Datei

        ' Zeigt eine MessageBox mit den Informationen an
        MessageBox.Show($"Anwendung: {appName}{Environment.NewLine}Version: {appVersion}{Environment.NewLine}Erstellungsdatum: {appDate} {Environment.NewLine}Code by Jan Beispiel 2025 All Rights reserved.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ' Subroutine zum Herunterladen und Installieren
    Private Sub DownloadAndUpdate(serverVersion As Version)
        Dim tempFilePath As String = Path.Combine(Path.GetTempPath(), ExeFileName)
        If File.Exists(tempFilePath) Then
            Try
                File.Delete(tempFilePath)
            Catch ex As Exception
                MessageBox.Show($"Konnte alte temporäre Update-Datei nicht löschen: {ex.Message}", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try
        End If

        ' Ein Formular für die Updateanzeige
        updateProgressWindow = New UpdateProgressForm()
        updateProgressWindow.Text = $"MagicKey® Update v{serverVersion} wird heruntergeladen..."
        updateProgressWindow.Show()

        Using client As New WebClient()
            ' Ereignishandler hinzufügen
            AddHandler client.DownloadProgressChanged, AddressOf OnDownloadProgressChanged
            AddHandler client.DownloadFileCompleted, AddressOf OnDownloadFileCompleted

            ' Starte das Timing
            downloadStartTime = DateTime.Now

            InfoLabel.Text = "Starte Download des Updates..."
            client.DownloadFileAsync(New Uri(UpdateServerUrl & ExeFileName), tempFilePath, serverVersion)
        End Using
    End Sub
    ' Ereignishandler zur Aktualisierung des Download-Fortschritts
    Private Sub OnDownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        If updateProgressWindow IsNot Nothing AndAlso Not updateProgressWindow.IsDisposed Then
            ' Aktualisiert die ProgressBar
            updateProgressWindow.ProgressBarDownload.Value = e.ProgressPercentage
            ' Aktualisiert den Fortschritt in Prozent
            updateProgressWindow.LblProgressPercentage.Text = $"{e.ProgressPercentage}%"
            ' Berechne die Geschwindigkeit (in Byte/Sekunde) seit Download-Start
            If e.BytesReceived > 0 AndAlso downloadStartTime <> Nothing Then
                Dim elapsedTime As TimeSpan = DateTime.Now - downloadStartTime
                If elapsedTime.TotalSeconds > 0 Then
                    Dim bytesPerSecond As Long = CLng(e.BytesReceived / elapsedTime.TotalSeconds)
                    Dim speedDisplay As String

                    ' Skaliere die Anzeige für bessere Lesbarkeit
                    If bytesPerSecond < 1024 Then
                        speedDisplay = $"{bytesPerSecond} B/s"
                    ElseIf bytesPerSecond < 1024 * 1024 Then
                        speedDisplay = $"{(bytesPerSecond / 1024.0):F2} KB/s"
                    Else
                        speedDisplay = $"{(bytesPerSecond / (1024.0 * 1024.0)):F2} MB/s"
                    End If

                    updateProgressWindow.LblSpeed.Text = $"Geschwindigkeit: {speedDisplay}"
                End If
            End If
            updateProgressWindow.LblStatus.Text = $"Heruntergeladen: {e.BytesReceived / 1024:F2} KB von {e.TotalBytesToReceive / 1024:F2} KB"
        End If
    End Sub

    ' Ereignishandler für den Abschluss des Downloads
    Private Sub OnDownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Form schließen
        If updateProgressWindow IsNot Nothing AndAlso Not updateProgressWindow.IsDisposed Then
            updateProgressWindow.Close() ' Oder .Hide() verwenden, wenn Sie es vor dem Dispose schließen
            updateProgressWindow.Dispose() ' Manuell freigeben, obwohl Close() dies in einem Kontext oft impliziert
        End If

        If e.Cancelled Then
            InfoLabel.Text = "Download abgebrochen."
        ElseIf e.Error IsNot Nothing Then
            InfoLabel.Text = $"Downloadfehler: {e.Error.Message}"
            MessageBox.Show($"Fehler beim Herunterladen des Updates: {e.Error.Message}", "Downloadfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            InfoLabel.Text = "Update erfolgreich heruntergeladen. Startet Installation..."
            ' Wir können die Version aus UserState abrufen, die wir bei DownloadFileAsync übergeben haben
            Dim serverVersion As Version = CType(e.UserState, Version)
            PromptAndExecuteUpdate(serverVersion)
        End If

        ' Ereignishandler entfernen, um Speicherlecks zu vermeiden, falls DownloadAndUpdate mehrfach aufgerufen wird
        RemoveHandler CType(sender, WebClient).DownloadProgressChanged, AddressOf OnDownloadProgressChanged
        RemoveHandler CType(sender, WebClient).DownloadFileCompleted, AddressOf OnDownloadFileCompleted
        CType(sender, WebClient).Dispose()
    End Sub

    ' Subroutine zum Anzeigen und Ausführen des Updates
    Private Sub PromptAndExecuteUpdate(newVersion As Version)
        Dim tempFilePath As String = Path.Combine(Path.GetTempPath(), ExeFileName)
        Dim currentExecutablePath As String = Application.ExecutablePath
        Dim updateBatchPath As String = Path.Combine(Path.GetTempPath(), "update.bat")

        If MessageBox.Show($"MagicKey® Version {newVersion} wurde erfolgreich heruntergeladen. Die Anwendung muss neu gestartet werden, um das Update zu installieren. Jetzt neu starten?", "Update bereit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                ' Erstellen einer Batchdatei, die die alte .exe löscht und die neue verschiebt, alte Exe löschen
                Using writer As New StreamWriter(updateBatchPath)
                    writer.WriteLine("@ECHO OFF")
                    writer.WriteLine($"TIMEOUT /T 5 /NOBREAK >NUL")
                    writer.WriteLine($"TASKKILL /IM ""{Path.GetFileName(currentExecutablePath)}"" /F >NUL 2>&1")
                    writer.WriteLine($"DEL ""{currentExecutablePath}"" >NUL 2>&1")
                    writer.WriteLine($"MOVE ""{tempFilePath}"" ""{currentExecutablePath}""")
                    writer.WriteLine($"START """" ""{currentExecutablePath}""")
                    writer.WriteLine($"DEL ""{updateBatchPath}""")

                End Using

                Process.Start(updateBatchPath)
                Application.Exit()

            Catch ex As Exception
                MessageBox.Show($"Fehler beim Erstellen/Starten der Update-Batchdatei: {ex.Message}", "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            InfoLabel.Text = "Update wird beim nächsten Start installiert."
        End If
    End Sub
    Private Sub Savetxt_Click(sender As Object, e As EventArgs) Handles Savetxt.Click
        If PassBox.Text <> "" Then
            If PassBox.Text.Length >= 8 Then
                Using saveDialog As New SaveFileDialog()
                    saveDialog.Title = "Passwort speichern unter..."
                    saveDialog.Filter = "Textdatei (*.txt)|*.txt|Alle Dateien (*.*)|*.*"
                    saveDialog.FileName = "passwort.txt"

                    If saveDialog.ShowDialog() = DialogResult.OK Then
                        Try
                            System.IO.File.WriteAllText(saveDialog.FileName, PassBox.Text)
                            PassLabel.Text = "Passwort erfolgreich gespeichert."
                        Catch ex As Exception
                            PassLabel.Text = "Fehler beim Speichern: " & ex.Message
                        End Try
                    Else
                        PassLabel.Text = "Speichern abgebrochen."
                    End If
                End Using
            End If
        Else
            PassLabel.Text = "Passwortfeld ist leer."
        End If
    End Sub


    Private Sub OnlineFAQToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineFAQToolStripMenuItem.Click
        Dim url As String = "https://vendor.example/cpu-faq"
        OpenWebLink(url)
    End Sub

    ' "Wie funktioniert MagicKey?" - Zeigt eine MessageBox mit der Erklärung an
    Private Sub WieFunktioniertMagicKeyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WieFunktioniertMagicKeyToolStripMenuItem.Click
        MessageBox.Show(My.Resources.about.Trim(), "Online-FAQ", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ' Hilfsroutine zum Öffnen eines Web-Links
    Private Sub OpenWebLink(url As String)
        Try
            Process.Start(url)
        Catch ex As Exception
            MessageBox.Show($"Der Weblink konnte nicht geöffnet werden: {ex.Message}", "Fehler beim Öffnen des Links", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MagicKeyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MagicKeyToolStripMenuItem.Click
        Dim url As String = "https://vendor.example/magickey"
        OpenWebLink(url)
    End Sub

    Private Sub CbGenerateBlock_CheckedChanged(sender As Object, e As EventArgs) Handles CbGenerateBlock.CheckedChanged
        ' Aktualisieren Sie die Einstellung
        Settings.Block = CbGenerateBlock.Checked

        If CbGenerateBlock.Checked Then

            Block.Enabled = True ' Aktivieren der BlockBox
            ' Standardwert setzen, falls noch nicht ausgewählt
            If Block.SelectedItem Is Nothing Then
                Block.SelectedIndex = 0 ' Setzen Sie den Standardwert auf den ersten Eintrag
            End If
            InfoLabel.Text = "Blocklänge ausgewählt: " & Block.SelectedItem.ToString()
        Else
            Block.Enabled = False  ' Deaktivieren der BlockBox, wenn nicht aktiviert
            InfoLabel.Text = "Blocklänge deaktiviert."
        End If
    End Sub

    Private Sub BlockBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Block.SelectedIndexChanged
        For i As Integer = 0 To Block.Items.Count - 1
            If (Block.SelectedItem.ToString() = Block.Items(i).ToString()) Then
                Try
                    ' Speichern der Blocklänge
                    BoxLength = CInt(Block.SelectedItem.ToString)
                    ' Speichern des Index und des Wertes
                    Settings.BlockLength = i
                    Settings.BlockFinal = BoxLength
                    Settings.Save()

                Catch ex As Exception
                    MsgBox("Ungültige Blocklänge ausgewählt. Standardlänge 1 wird verwendet.")
                End Try
            End If
        Next
    End Sub
    Private Sub SpecialBox1_CheckedChanged(sender As Object, e As EventArgs) Handles SpecialBox1.CheckedChanged
        If SpecialBox1.Checked Then
            SpecialBox2.Checked = False
            ' Aktualisieren Sie die Einstellung
            Settings.SpecialChar = Settings.SpecialChar2
            InfoLabel.Text = "Sonderzeichen aktiviert: " & Settings.SpecialChar2
        Else
            Settings.SpecialChar = String.Empty
            InfoLabel.Text = "Sonderzeichen deaktiviert."
        End If
        Settings.Save()
    End Sub

    Private Sub SpecialBox2_CheckedChanged(sender As Object, e As EventArgs) Handles SpecialBox2.CheckedChanged
        If SpecialBox2.Checked Then
            SpecialBox1.Checked = False
            ' Aktualisieren Sie die Einstellung
            Settings.SpecialChar = Settings.SpecialChar1
            InfoLabel.Text = "Sonderzeichen aktiviert: " & Settings.SpecialChar1
        Else
            Settings.SpecialChar = String.Empty
            InfoLabel.Text = "Sonderzeichen deaktiviert."
        End If
        Settings.Save()
    End Sub

    Private Sub CbGenerateBlock_CheckStateChanged(sender As Object, e As EventArgs) Handles CbGenerateBlock.CheckStateChanged
        If CbGenerateBlock.Checked Then
            Settings.Block = True
            Settings.BlockFinal = BoxLength
            Block.Enabled = True ' Aktivieren der BlockBox
            InfoLabel.Text = "Blocklänge aktiviert" & Settings.BlockFinal
        Else
            Settings.Block = False
            Settings.BlockFinal = 1
            Block.Enabled = False ' Deaktivieren der BlockBox, wenn nicht aktiviert
            InfoLabel.Text = "Blocklänge deaktiviert."
        End If

    End Sub

    ' Prüft auf dem Server, ob eine neuere Version verfügbar ist
    Private Async Sub CheckForUpdatesAsync()
        Dim serverVersion As Version = Nothing
        Dim currentVersion As New Version(Application.ProductVersion)
        Try
            Using client As New WebClient()
                Dim versionString As String = Await client.DownloadStringTaskAsync(UpdateServerUrl & VersionFileName)
                serverVersion = New Version(versionString.Trim())
            End Using

            If serverVersion IsNot Nothing AndAlso serverVersion > currentVersion Then
                If MessageBox.Show($"Eine neue Version von MagicKey® ({serverVersion}) ist verfügbar. Ihre aktuelle Version ist {currentVersion}. Möchten Sie das Update jetzt herunterladen?", "Update verfügbar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    DownloadAndUpdate(serverVersion)
                Else
                    InfoLabel.Text = "Update wurde abgebrochen."
                End If
            Else
                InfoLabel.Text = $"MagicKey® ist auf dem neuesten Stand (v{currentVersion})."
            End If
        Catch ex As WebException
            If ex.Status = WebExceptionStatus.ProtocolError Then
                Dim response As HttpWebResponse = CType(ex.Response, HttpWebResponse)
                InfoLabel.Text = $"Fehler beim Abrufen der Server-Version: HTTP {CInt(response.StatusCode)} {response.StatusDescription}"
            Else
                InfoLabel.Text = $"Fehler beim Abrufen der Server-Version: {ex.Message}"
            End If
        Catch ex As Exception
            InfoLabel.Text = $"Allgemeiner Fehler bei der Update-Prüfung: {ex.Message}"
        End Try
    End Sub
End Class
