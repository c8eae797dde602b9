' Lets the user step through the .nds files in the folder typed in Form2.TextBox1, wrapping around
' at both ends, and attach a picture and a description text to each one. counter is the index of
' the current file in the GetFiles("*.nds") listing, and Label1, Label2 and Label3 show the
' previous, current and next names, cut at the first dot. loadDescriptions then loads
' "<name>.nds.jpg" and "<name>.nds.txt" from the folder in Form2.TextBox2. Button7 starts browsing
' at index 0; Button2 picks an image that Button1 or Button6 copies into place, and Button5 saves
' the text.
Imports System.IO

Public Class Form4
    Dim imgLocation As String
    Dim txtLocation As String
    ''' <summary>
    ''' Index into the file listing; the wrap logic in the buttons keeps it between 0 and count-1.
    ''' </summary>
    Dim counter As Integer = 0
    ''' <summary>
    ''' Image chosen through Button2. It is empty after a cancelled dialog and Nothing before any
    ''' pick, so File.Exists is false and the copy is refused.
    ''' </summary>
    Dim stFilePathAndName As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The folder text is joined directly to the name, so it must end in a separator: "C:\art\"
        ' + "Game" gives "C:\art\Game.nds.jpg".
        imgLocation = Form2.TextBox2.Text + Label2.Text + ".nds.jpg"
        MsgBox(stFilePathAndName + " and " + imgLocation)
        If IO.File.Exists(stFilePathAndName) Then
            If IO.File.Exists(imgLocation) Then
                ' Pressing Cancel keeps the old file, and the check below then skips the copy.
                If MsgBox("The game already has an image, want to overwrite it?", MsgBoxStyle.OkCancel, "File Warning") = MsgBoxResult.Ok Then
                    IO.File.Delete(imgLocation)
                End If
            End If
            ' File.Copy without overwrite fails if the target exists, so the copy only runs after
            ' a delete or when there was no image.
            If Not IO.File.Exists(imgLocation) Then
                IO.File.Copy(stFilePathAndName, imgLocation)
            End If
        Else
            MsgBox("You have not choosen a picture to display", vbCritical, "File Warning")
        End If
        ' Clears the "image has changed" notice set by Button2.
        Label4.Text = ""
    End Sub

    Private Sub loadDescriptions()
        imgLocation = Form2.TextBox2.Text + Label2.Text + ".nds.jpg"
        txtLocation = Form2.TextBox2.Text + Label2.Text + ".nds.txt"

        If IO.File.Exists(imgLocation) Then
            PictureBox1.ImageLocation = imgLocation
        Else
            ' Games without their own image fall back to default.nds.jpg in the same folder.
            PictureBox1.ImageLocation = Form2.TextBox2.Text + "default.nds.jpg"
        End If

        If IO.File.Exists(txtLocation) Then
            TextBox1.Text = My.Computer.FileSystem.ReadAllText(txtLocation)
        Else
            TextBox1.Text = ""
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            Dim di As IO.DirectoryInfo
            Dim diar1 As IO.FileInfo()
            ' Any failure lands in the Catch, for example an empty or missing folder, or a folder
            ' with no .nds files where ElementAt(0) fails. The Catch then reopens Form2.
            di = New IO.DirectoryInfo(Form2.TextBox1.Text)
            diar1 = di.GetFiles("*.nds")
            counter = 0

            If IO.Directory.Exists(Form2.TextBox1.Text) Then
                ' Keeps the file name up to its first dot, so "Game.v1.nds" shows as "Game". Every
                ' *.nds match contains a dot, so IndexOf is never -1 here.
                Label2.Text = di.GetFiles("*.nds").ElementAt(counter).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter).Name.IndexOf("."))
                ' counter was just reset to 0, so this is always true, and the previous label
                ' wraps to the last file.
                If counter = 0 Then
                    Label1.Text = di.GetFiles("*.nds").ElementAt(di.GetFiles("*.nds").Length - 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(di.GetFiles("*.nds").Length - 1).Name.IndexOf("."))
                End If
                ' This is only true with a single file, in which case the next label is also index
                ' 0.
                If counter = di.GetFiles("*.nds").Length - 1 Then
                    Label3.Text = di.GetFiles("*.nds").ElementAt(0).Name.Substring(0, di.GetFiles("*.nds").ElementAt(0).Name.IndexOf("."))
                Else
                    Label3.Text = di.GetFiles("*.nds").ElementAt(counter + 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter + 1).Name.IndexOf("."))
                End If
            Else
                MsgBox("The ROMs specified path Is NOT available, please select other ROMs path", vbCritical, "Data load error")
            End If
            ' Runs even when the folder was missing and reloads using whatever name Label2 still
            ' holds.
            loadDescriptions()
        Catch ex As Exception
            MsgBox("There is no path specified for the ROMs location", vbCritical, "load error")
            Form2.Show()
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim di As IO.DirectoryInfo
        di = New IO.DirectoryInfo(Form2.TextBox1.Text)
        ' The count check keeps ElementAt from running on an empty listing.
        If IO.Directory.Exists(Form2.TextBox1.Text) AndAlso di.GetFiles("*.nds").Length > 0 Then
            counter += 1
            ' Wraps forward: with 3 files, counter goes 2 → 3 → 0.
            If counter = di.GetFiles("*.nds").Length Then
                counter = 0
            End If
            Label2.Text = di.GetFiles("*.nds").ElementAt(counter).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter).Name.IndexOf("."))
            ' At the first file the previous neighbour wraps to the last one.
            If counter = 0 Then
                Label1.Text = di.GetFiles("*.nds").ElementAt(di.GetFiles("*.nds").Length - 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(di.GetFiles("*.nds").Length - 1).Name.IndexOf("."))
            Else
                Label1.Text = di.GetFiles("*.nds").ElementAt(counter - 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter - 1).Name.IndexOf("."))
            End If
            If counter = di.GetFiles("*.nds").Length - 1 Then
                Label3.Text = di.GetFiles("*.nds").ElementAt(0).Name.Substring(0, di.GetFiles("*.nds").ElementAt(0).Name.IndexOf("."))
            Else
                Label3.Text = di.GetFiles("*.nds").ElementAt(counter + 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter + 1).Name.IndexOf("."))
            End If

        Else
            MsgBox("The ROMs specified path Is NOT available, please select other ROMs path", vbCritical, "Data load error")
        End If
        loadDescriptions()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim di As IO.DirectoryInfo
        di = New IO.DirectoryInfo(Form2.TextBox1.Text)
        If IO.Directory.Exists(Form2.TextBox1.Text) AndAlso di.GetFiles("*.nds").Length > 0 Then
            counter -= 1
            ' Wraps backward: with 3 files, counter goes 0 → -1 → 2.
            If counter = -1 Then
                counter = di.GetFiles("*.nds").Length - 1
            End If
            Label2.Text = di.GetFiles("*.nds").ElementAt(counter).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter).Name.IndexOf("."))
            If counter = 0 Then
                Label1.Text = di.GetFiles("*.nds").ElementAt(di.GetFiles("*.nds").Length - 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(di.GetFiles("*.nds").Length - 1).Name.IndexOf("."))
            Else
                Label1.Text = di.GetFiles("*.nds").ElementAt(counter - 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter - 1).Name.IndexOf("."))
            End If
            If counter = di.GetFiles("*.nds").Length - 1 Then
                Label3.Text = di.GetFiles("*.nds").ElementAt(0).Name.Substring(0, di.GetFiles("*.nds").ElementAt(0).Name.IndexOf("."))
            Else
                Label3.Text = di.GetFiles("*.nds").ElementAt(counter + 1).Name.Substring(0, di.GetFiles("*.nds").ElementAt(counter + 1).Name.IndexOf("."))
            End If
        Else
            MsgBox("The ROMs specified path Is NOT available, please select other ROMs path", vbCritical, "Data load error")
        End If
        loadDescriptions()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' An image can only be picked once a game name is shown.
        If Label2.Text <> "" Then
            If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                stFilePathAndName = OpenFileDialog1.FileName
                ' This is a preview only; nothing is written until Button1 or Button6 copies the
                ' file.
                PictureBox1.ImageLocation = stFilePathAndName
                Label4.Text = "image has changed"
            Else
                ' Cancelling clears the choice, so a later save reports that no picture was
                ' chosen.
                stFilePathAndName = ""
            End If
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        txtLocation = Form2.TextBox2.Text + Label2.Text + ".nds.txt"
        ' Creates or overwrites the description file for the current game.
        File.WriteAllText(txtLocation, TextBox1.Text)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        imgLocation = Form2.TextBox2.Text + Label2.Text + ".nds.jpg"
        txtLocation = Form2.TextBox2.Text + Label2.Text + ".nds.txt"
        ' Button6 does Button1's image copy and Button5's text save in one step.
        MsgBox(stFilePathAndName + " and " + imgLocation)
        If IO.File.Exists(stFilePathAndName) Then
            If IO.File.Exists(imgLocation) Then
                If MsgBox("The game already has an image, want to overwrite it?", MsgBoxStyle.OkCancel, "File Warning") = MsgBoxResult.Ok Then
                    IO.File.Delete(imgLocation)
                End If
            End If
            If Not IO.File.Exists(imgLocation) Then
                IO.File.Copy(stFilePathAndName, imgLocation)
            End If
        Else
            MsgBox("You have not choosen a picture to display", vbCritical, "File Warning")
        End If
        Label4.Text = ""
        ' The text is saved even when no picture was chosen and the warning was shown.
        File.WriteAllText(txtLocation, TextBox1.Text)
    End Sub

End Class
