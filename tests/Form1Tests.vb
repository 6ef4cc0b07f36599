Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Drawing
Imports System.Windows.Forms
Imports Xunit
Imports MagicKey

' Each test drives a real Form1, shown as the program shows it, under Xvfb.
Public Class Form1Tests

    ''' <summary>
    ''' This is the default settings instance the program also reads and writes, so Reload after a
    ''' form closes lets the assertions see what the form saved.
    ''' </summary>
    Private ReadOnly Settings As Global.MagicKey.My.MySettings = Global.MagicKey.My.MySettings.Default

    ' Each test starts as a new user, with no saved options.
    Public Sub New()
        ' Searches every folder under local application data, creating the root if it is missing,
        ' and deletes a user.config only when its path contains MagicKey.Tests, so settings files
        ' of other programs stay.
        For Each config As String In Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData, Environment.SpecialFolderOption.Create), "user.config", SearchOption.AllDirectories)
            If config.Contains("MagicKey.Tests") Then File.Delete(config)
        Next
        ' Reload drops values cached from an earlier test, so the defaults apply again.
        Settings.Reload()
    End Sub

    ' Shows a new Form1 and waits until its update check at start has answered in InfoLabel.
    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        ' Any text other than "Bereit." counts as the answer; if the text never changes, WaitFor
        ' gives up after ten seconds and the test goes on.
        WaitFor(Function() form.InfoLabel.Text <> "Bereit.")
        Return form
    End Function

    Private Shared Sub WaitFor(condition As Func(Of Boolean))
        ' The wait returns silently on timeout, so a later assertion is what fails; DoEvents lets
        ' the form's events on this thread run during the wait.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do Until condition() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Writes a small colour picture to a new file of the temp folder.
    Private Shared Function MakeImage() As String
        ' A fresh GUID name in N format gives each call its own file, so tests never reuse an
        ' earlier picture.
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        ' The picture is 40 by 30 of one colour; the drop test expects it shown as 256 by 256 in
        ' gray, so the form scales and converts it.
        Using picture As New Bitmap(40, 30)
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(Color.OrangeRed)
            End Using
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ' Raises DragEnter or DragDrop on the DragPanel with a file, as a drop from the desktop does.
    Private Shared Sub Drag(form As Form1, eventName As String, file As String)
        ' The data holds a FileDrop array of one path; the path need not exist, as the notes.txt
        ' drag shows, and key state and position are all zero.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        ' OnDragEnter and OnDragDrop are protected on Control, so reflection with NonPublic and
        ' Instance calls them on DragPanel and runs the handlers Form1 attached, with no real
        ' mouse drag.
        GetType(Control).GetMethod("On" & eventName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.DragPanel, New Object() {e})
    End Sub

    ' Runs action, and hands the modal window that it opens to answer.
    Private Shared Sub Answer(action As Action, answer As Action(Of Form))
        ' This Windows Forms timer ticks on the UI thread and keeps ticking inside the modal
        ' dialog's own message loop, which is how it reaches a dialog that blocks action.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' The first open form with Modal set is taken; if none is
                                       ' open yet, the next tick 100 ms later tries again.
                                       Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                       If dialog IsNot Nothing Then
                                           ' Stopping first means answer runs only once, even if
                                           ' the dialog stays open.
                                           timer.Stop()
                                           answer(dialog)
                                       End If
                                   End Sub
            timer.Start()
            ' action returns only after the dialog closes; if no modal window appears, it returns
            ' normally and the timer is disposed unused.
            action()
        End Using
    End Sub

    ' The text of Mono's message box.
    Private Shared Function MessageText(box As Form) As String
        ' Reads the private msgbox_text field of Mono's message box form; on a form without that
        ' field GetField returns Nothing and the call throws.
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    ' Runs action and closes the message box that it shows; returns the box's text.
    Private Shared Function ReadMessage(action As Action) As String
        ' The text stays Nothing when no box appears.
        Dim text As String = Nothing
        Answer(action, Sub(box)
                           text = MessageText(box)
                           box.Close()
                       End Sub)
        Return text
    End Function

    Private Shared Function Generate(form As Form1) As String()
        ' PerformClick runs the click handler before returning, so Lines already holds one entry
        ' per password, or none when the box is empty.
        form.CalcButton.PerformClick()
        Return form.PassBox.Lines
    End Function

    <Fact>
    Public Sub StartShowsTheWindowWithTheOptionsSavedAtClose()
        Dim form As Form1 = ShowForm()
        Assert.Equal("MagicKey", form.Text)
        ' A new user gets four lengths with "8" selected and CheckBox1 ticked.
        Assert.Equal(4, form.LengthBox.Items.Count)
        Assert.Equal("8", form.LengthBox.SelectedItem)
        Assert.True(form.CheckBox1.Checked)
        form.CheckBox2.Checked = True
        ' Index 2 is "16"; index 1 gives 12 and index 3 gives 20 in the other tests.
        form.LengthBox.SelectedIndex = 2
        form.Close()
        Settings.Reload()
        form = ShowForm()
        Assert.True(form.CheckBox2.Checked)
        ' Ticking CheckBox2 has unticked CheckBox1, so the two act as alternatives.
        Assert.False(form.CheckBox1.Checked)
        Assert.Equal("16", form.LengthBox.SelectedItem)
        ' The special-character sets, never changed, survive the save.
        form.SpecialBox1.Checked = True
        ' The listed characters come from the saved set, which the user never edited, so the
        ' defaults came back intact after the save.
        Assert.Equal("Sonderzeichen aktiviert: +-=.:;@", form.InfoLabel.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub DroppingAnImageShowsItInGrayscale()
        Dim form As Form1 = ShowForm()
        Drag(form, "DragEnter", Path.Combine(Path.GetTempPath(), "notes.txt"))
        Assert.Equal("Kein gültiges Bild.", form.InfoLabel.Text)
        Dim image As String = MakeImage()
        Drag(form, "DragDrop", image)
        Assert.Equal("Bild geladen: " & Path.GetFileName(image), form.InfoLabel.Text)
        Assert.True(form.CalcButton.Enabled)
        Dim gray As Bitmap = CType(form.DragPanel.BackgroundImage, Bitmap)
        ' The 40 by 30 picture becomes 256 by 256, and the centre pixel has equal channels above
        ' zero: orange-red turned into a gray that is not black.
        Assert.Equal(New Size(256, 256), gray.Size)
        Dim pixel As Color = gray.GetPixel(128, 128)
        Assert.True(pixel.R = pixel.G AndAlso pixel.G = pixel.B AndAlso pixel.R > 0)

        ' A file that only looks like an image disables generating.
        Dim broken As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        ' The file has a .png name but text content; the failure goes to PassLabel, not InfoLabel,
        ' and CalcButton turns off.
        File.WriteAllText(broken, "no image")
        Drag(form, "DragDrop", broken)
        Assert.StartsWith("Fehler beim Laden des Bildes", form.PassLabel.Text)
        Assert.False(form.CalcButton.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub GenerateMakesNumericPasswordsOfTheChosenLength()
        Dim form As Form1 = ShowForm()
        Dim image As String = MakeImage()
        Drag(form, "DragDrop", image)
        form.LengthBox.SelectedIndex = 1
        ' Index 1 yields exactly one line of twelve digits.
        Assert.Matches("^[0-9]{12}$", Generate(form).Single())

        form.CbGenerateBlock.Checked = True
        form.Block.SelectedIndex = 1
        ' Block index 1 yields five passwords, one per line.
        Assert.Equal(5, Generate(form).Length)
        ' Ticking the block again, as a click does, keeps the chosen size.
        form.CbGenerateBlock.CheckState = CheckState.Unchecked
        form.CbGenerateBlock.CheckState = CheckState.Checked
        Assert.Equal(5, Generate(form).Length)

        ' The image has gone since it was dropped.
        File.Delete(image)
        ' With the file gone, generating gives an empty PassBox, so the form reads the image again
        ' at generate time.
        Assert.Empty(Generate(form))
        Assert.Equal("Bitte zuerst ein Bild laden.", form.InfoLabel.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub GenerateAlphanumericUsesTheTickedSpecialCharacters()
        Dim form As Form1 = ShowForm()
        Drag(form, "DragDrop", MakeImage())
        form.CheckBox2.Checked = True
        form.LengthBox.SelectedIndex = 3
        form.SpecialBox1.Checked = True
        Dim first As String = Generate(form).Single()
        Dim second As String = Generate(form).Single()
        ' Regex.Escape leaves "-" as it is, and inside a character class it could form a range, so
        ' it is escaped by hand.
        Dim allowed As String = "^[a-zA-Z0-9" & Regex.Escape(Settings.SpecialChar2).Replace("-", "\-") & "]{20}$"
        Assert.Matches(allowed, first)
        Assert.Matches(allowed, second)
        ' Two runs from the same image differ, so the result is not fixed by the image alone.
        Assert.NotEqual(first, second)

        ' The other box takes the other set and unticks the first.
        form.SpecialBox2.Checked = True
        Assert.False(form.SpecialBox1.Checked)
        ' The numbers cross: SpecialBox1 used SpecialChar2, and SpecialBox2 stores SpecialChar1 as
        ' the active set.
        Assert.Equal(Settings.SpecialChar1, Settings.SpecialChar)
        form.Close()
    End Sub

    <Fact>
    Public Sub CopyAllPutsThePasswordsOnTheClipboardAndClearEmptiesThem()
        Dim form As Form1 = ShowForm()
        form.PassBox.Text = "12345678" & Environment.NewLine & "87654321"
        form.Button1.PerformClick()
        ' The clipboard gets the whole text, line break included.
        Assert.Equal(form.PassBox.Text, Clipboard.GetText())
        form.Button3.PerformClick()
        Assert.Equal("", form.PassBox.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub SaveWritesThePasswordToTheChosenFile()
        Dim form As Form1 = ShowForm()
        Drag(form, "DragDrop", MakeImage())
        Dim password As String = Generate(form).Single()
        Dim target As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        Answer(Sub() form.Savetxt.PerformClick(),
               Sub(dialog)
                   ' The save dialog's ComboBox with the suggested name passwort.txt takes the
                   ' full target path, and its accept button then confirms.
                   dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.Text = "passwort.txt").Text = target
                   CType(dialog.AcceptButton, Button).PerformClick()
               End Sub)
        ' The file holds exactly the password, with no line break added.
        Assert.Equal(password, File.ReadAllText(target))
        Assert.Equal("Passwort erfolgreich gespeichert.", form.PassLabel.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub MenusShowHelpAndInfoAndBeendenClosesAndSaves()
        Dim form As Form1 = ShowForm()
        ' The help item shows the about resource, trimmed.
        Assert.Equal(Global.MagicKey.My.Resources.about.Trim(), ReadMessage(Sub() form.WieFunktioniertMagicKeyToolStripMenuItem.PerformClick()))
        Dim text As String = ReadMessage(Sub() form.InfoToolStripMenuItem.PerformClick())
        Assert.Contains("Anwendung: MagicKey", text)
        Assert.Contains("Version: 1.0.0", text)

        form.LengthBox.SelectedIndex = 3
        form.BeendenToolStripMenuItem.PerformClick()
        ' Beenden closes and disposes the form, and the closing saves the options.
        Assert.True(form.IsDisposed)
        Settings.Reload()
        ' Index 3 is saved twice: as length 20 and as Lindex 3.
        Assert.Equal(20, Settings.PassLength)
        Assert.Equal(3, Settings.Lindex)
    End Sub

    ' Answers the next request for version.txt with version.
    Private Shared Sub ServeVersion(server As HttpListener, version As String)
        ' BeginGetContext answers one request only, so ServeVersion runs again before each form is
        ' shown; the body is the bare version in ASCII.
        server.BeginGetContext(Sub(result)
                                   Dim context As HttpListenerContext = server.EndGetContext(result)
                                   Dim body As Byte() = Encoding.ASCII.GetBytes(version)
                                   context.Response.OutputStream.Write(body, 0, body.Length)
                                   context.Response.Close()
                               End Sub, Nothing)
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesTheServerVersionWithTheProgram()
        Using server As New HttpListener()
            ' The prefix is the program's own uri resource, so the form's update request reaches
            ' this local listener.
            server.Prefixes.Add(Global.MagicKey.My.Resources.uri)
            server.Start()
            ' The served version equals the program's 1.0.0, so the form reports itself as up to
            ' date.
            ServeVersion(server, "1.0.0")
            Dim form As Form1 = ShowForm()
            Assert.Equal("MagicKey® ist auf dem neuesten Stand (v1.0.0).", form.InfoLabel.Text)
            form.Close()

            ServeVersion(server, "1.1.0")
            Dim question As String = Nothing
            ' The update question appears as a modal box while ShowForm waits; setting
            ' DialogResult to No closes it, and the form then reports the update as cancelled.
            Answer(Sub() form = ShowForm(), Sub(box)
                                                question = MessageText(box)
                                                box.DialogResult = DialogResult.No
                                            End Sub)
            WaitFor(Function() form.InfoLabel.Text = "Update wurde abgebrochen.")
            Assert.StartsWith("Eine neue Version von MagicKey® (1.1.0) ist verfügbar.", question)
            Assert.Equal("Update wurde abgebrochen.", form.InfoLabel.Text)
            form.Close()
        End Using
    End Sub
End Class
