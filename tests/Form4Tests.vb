''' <summary>
''' Tests Form4 by clicking its buttons and checking its labels, text box, picture box and the files
''' on disk. The constructor builds a temporary ROM folder with three .nds files, a temporary
''' description folder and a small JPEG. It points the shared Form2 text boxes at these folders and
''' shows the form. Click presses a button while a timer answers the modal dialogs it opens, and
''' returns their captions so tests can assert which prompts appeared. Dispose closes the form,
''' hides Form2 and deletes both folders, so each test starts with fresh folders.
''' </summary>
Public Class Form4Tests
    Implements IDisposable

    ReadOnly romFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The trailing separator is needed because Described and the expected paths append file names
    ''' directly, for example descFolder &amp; "default.nds.jpg".
    ''' </summary>
    ReadOnly descFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
    ReadOnly picture As String = Path.Combine(descFolder, "chosen.jpg")
    ReadOnly form As New NDS_ROM_Loader.Form4()
    ReadOnly games As String()

    Sub New()
        Directory.CreateDirectory(romFolder)
        Directory.CreateDirectory(descFolder)
        For Each game In {"Alpha", "Beta", "Gamma"}
            File.WriteAllText(Path.Combine(romFolder, game & ".nds"), "rom")
        Next
        ' Names are read back in directory-listing order, so tests index games by that order
        ' instead of assuming Alpha, Beta, Gamma.
        games = New DirectoryInfo(romFolder).GetFiles("*.nds").Select(Function(f) Path.GetFileNameWithoutExtension(f.Name)).ToArray()
        ' A 4x4 bitmap saved as JPEG gives a real image file that tests copy or pick as the chosen
        ' picture.
        Using image As New Drawing.Bitmap(4, 4)
            image.Save(picture, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        ' Form2 is the shared default instance, so these text boxes are where Form4 finds its
        ' folders; tests that change TextBox1 alter this same instance.
        NDS_ROM_Loader.My.MyProject.Forms.Form2.TextBox1.Text = romFolder
        NDS_ROM_Loader.My.MyProject.Forms.Form2.TextBox2.Text = descFolder
        ' The form must be shown because PerformClick raises Click only on a control that can be
        ' selected.
        form.Show()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' A failed load leaves Form2 visible, as the first test checks, so it is hidden before the
        ' next test reuses the default instance.
        NDS_ROM_Loader.My.MyProject.Forms.Form2.Hide()
        Directory.Delete(romFolder, True)
        Directory.Delete(descFolder, True)
    End Sub

    ''' <summary>
    ''' Clicks the button and answers each modal dialog it opens with the next of the given buttons (one
    ''' left without an answer is closed), then lets the message loop run. Returns the dialogs' captions.
    ''' </summary>
    Private Function Click(button As Button, ParamArray answers As String()) As List(Of String)
        Dim captions As New List(Of String)
        ' The timer ticks on the UI thread inside the modal loop that PerformClick starts, so the
        ' handler can reach dialogs before PerformClick returns.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' ToList takes a snapshot because closing or answering a dialog changes
                    ' OpenForms during iteration; the Modal filter skips Form4 and Form2.
                    For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                        captions.Add(dialog.Text)
                        ' The nth dialog seen gets answers(n-1): Click(b, "OK", "Cancel") answers
                        ' the first with OK and the second with Cancel, and a third would be
                        ' closed.
                        Dim answer = answers.ElementAtOrDefault(captions.Count - 1)
                        If answer Is Nothing Then
                            dialog.Close()
                        Else
                            ' First throws if the dialog has no button with that text, which fails
                            ' the test.
                            dialog.Controls.OfType(Of Button).First(Function(b) b.Text = answer).PerformClick()
                        End If
                    Next
                End Sub
            timer.Start()
            button.PerformClick()
        End Using
        ' Pumps messages for about 200 ms, 20 times 10 ms, so anything the click posted is handled
        ' before the caller asserts.
        For i = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
        Return captions
    End Function

    ''' <summary>
    ''' For example, Described("Alpha", ".nds.txt") gives the description folder path followed by
    ''' Alpha.nds.txt.
    ''' </summary>
    Private Function Described(game As String, ending As String) As String
        Return descFolder & game & ending
    End Function

    ''' <summary>
    ''' Label1, Label2 and Label3 hold the previous, current and next game names.
    ''' </summary>
    Private Sub AssertShows(previous As String, game As String, [next] As String)
        Assert.Equal({previous, game, [next]}, {form.Label1.Text, form.Label2.Text, form.Label3.Text})
    End Sub

    <Fact>
    Sub LoadShowsTheFirstGameWithItsNeighboursAndDescription()
        File.WriteAllText(Described(games(0), ".nds.txt"), "first game")
        File.Copy(picture, Described(games(0), ".nds.jpg"))
        Assert.Empty(Click(form.Button7))
        ' With three games, the first game's previous neighbour wraps to the last one, games(2).
        AssertShows(games(2), games(0), games(1))
        Assert.Equal("first game", form.TextBox1.Text)
        Assert.Equal(Described(games(0), ".nds.jpg"), form.PictureBox1.ImageLocation)

        File.Delete(Path.Combine(romFolder, games(1) & ".nds"))
        File.Delete(Path.Combine(romFolder, games(2) & ".nds"))
        Assert.Empty(Click(form.Button7))
        ' With one ROM left, that game is its own previous and next neighbour.
        AssertShows(games(0), games(0), games(0))

        ' An empty ROM folder makes loading show a "load error" dialog and leaves Form2 visible.
        NDS_ROM_Loader.My.MyProject.Forms.Form2.TextBox1.Text = ""
        Assert.Equal({"load error"}, Click(form.Button7, "OK"))
        Assert.True(NDS_ROM_Loader.My.MyProject.Forms.Form2.Visible)
    End Sub

    <Fact>
    Sub DownShowsTheNextGameAndWrapsToTheFirst()
        File.WriteAllText(Described(games(1), ".nds.txt"), "second game")
        Click(form.Button7)
        Click(form.Button4)
        AssertShows(games(0), games(1), games(2))
        Assert.Equal("second game", form.TextBox1.Text)
        ' A game without its own image points to default.nds.jpg in the description folder.
        Assert.Equal(descFolder & "default.nds.jpg", form.PictureBox1.ImageLocation)
        Click(form.Button4)
        AssertShows(games(1), games(2), games(0))
        ' A game without a .txt description clears the text box.
        Assert.Equal("", form.TextBox1.Text)
        Click(form.Button4)
        AssertShows(games(2), games(0), games(1))
        ' A missing folder and a folder with no .nds files both give "Data load error" and leave
        ' the shown games unchanged.
        For Each folder In {Path.Combine(romFolder, "missing"), Directory.CreateDirectory(Path.Combine(romFolder, "empty")).FullName}
            NDS_ROM_Loader.My.MyProject.Forms.Form2.TextBox1.Text = folder
            Assert.Equal({"Data load error"}, Click(form.Button4, "OK"))
            AssertShows(games(2), games(0), games(1))
        Next
    End Sub

    <Fact>
    Sub UpShowsThePreviousGameAndWrapsToTheLast()
        Click(form.Button7)
        Click(form.Button3)
        AssertShows(games(1), games(2), games(0))
        Click(form.Button3)
        AssertShows(games(0), games(1), games(2))
        For Each folder In {Path.Combine(romFolder, "missing"), Directory.CreateDirectory(Path.Combine(romFolder, "empty")).FullName}
            NDS_ROM_Loader.My.MyProject.Forms.Form2.TextBox1.Text = folder
            Assert.Equal({"Data load error"}, Click(form.Button3, "OK"))
            AssertShows(games(0), games(1), games(2))
        Next
    End Sub

    <Fact>
    Sub PictureShowsTheChosenImageOnceAGameIsLoaded()
        form.OpenFileDialog1.FileName = picture
        ' Before a game is loaded, Button2 opens no dialog and Label4 stays empty.
        Assert.Empty(Click(form.Button2, "Open"))
        Assert.Equal("", form.Label4.Text)

        Click(form.Button7)
        Assert.Equal({"Open"}, Click(form.Button2, "Open"))
        Assert.Equal(picture, form.PictureBox1.ImageLocation)
        Assert.Equal("image has changed", form.Label4.Text)

        ' Cancelling the picker drops the chosen picture, so the next save only warns and writes
        ' no image.
        Click(form.Button2, "Cancel")
        Assert.Equal("File Warning", Click(form.Button1, "OK", "OK").Last())
        Assert.False(File.Exists(Described(games(0), ".nds.jpg")))
    End Sub

    <Fact>
    Sub SavePicCopiesTheChosenImageAndAsksBeforeOverwriting()
        Dim target = Described(games(0), ".nds.jpg")
        Click(form.Button7)
        ' Saving with no chosen picture ends on "File Warning" and writes nothing.
        Assert.Equal("File Warning", Click(form.Button1, "OK", "OK").Last())
        Assert.False(File.Exists(target))

        form.OpenFileDialog1.FileName = picture
        Click(form.Button2, "Open")
        ' When the target does not exist yet, a single OK is enough to save.
        Click(form.Button1, "OK")
        Assert.Equal(File.ReadAllBytes(picture), File.ReadAllBytes(target))
        Assert.Equal("", form.Label4.Text)

        File.WriteAllText(target, "older image")
        ' When the target exists, the second dialog decides: Cancel keeps the old file and OK
        ' overwrites it.
        Assert.Equal("File Warning", Click(form.Button1, "OK", "Cancel").Last())
        Assert.Equal("older image", File.ReadAllText(target))
        Click(form.Button1, "OK", "OK")
        Assert.Equal(File.ReadAllBytes(picture), File.ReadAllBytes(target))
    End Sub

    <Fact>
    Sub SaveTextWritesTheDescription()
        Click(form.Button7)
        File.WriteAllText(Described(games(0), ".nds.txt"), "older text")
        form.TextBox1.Text = "new text"
        Click(form.Button5)
        Assert.Equal("new text", File.ReadAllText(Described(games(0), ".nds.txt")))
    End Sub

    <Fact>
    Sub SaveBothWritesTheTextEvenWhenThePictureOnlyWarns()
        Click(form.Button7)
        form.TextBox1.Text = "text only"
        ' Button6 writes the description even though the picture half ends in a warning.
        Assert.Equal("File Warning", Click(form.Button6, "OK", "OK").Last())
        Assert.Equal("text only", File.ReadAllText(Described(games(0), ".nds.txt")))
        Assert.False(File.Exists(Described(games(0), ".nds.jpg")))

        form.OpenFileDialog1.FileName = picture
        Click(form.Button2, "Open")
        form.TextBox1.Text = "with picture"
        Click(form.Button6, "OK")
        Assert.Equal(File.ReadAllBytes(picture), File.ReadAllBytes(Described(games(0), ".nds.jpg")))
        Assert.Equal("with picture", File.ReadAllText(Described(games(0), ".nds.txt")))
    End Sub

End Class
