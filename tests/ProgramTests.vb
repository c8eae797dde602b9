<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

Public Class ProgramTests

    ''' <summary>
    ''' Exposes the protected OnCreateMainForm and MainForm, so the test can see which form startup
    ''' creates without running the application.
    ''' </summary>
    Private Class StartedApplication
        Inherits NDS_ROM_Loader.My.MyApplication

        Function CreateMainForm() As Form
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    <Fact>
    Sub TheStartOpensForm4()
        Dim mainForm = New StartedApplication().CreateMainForm()
        ' Startup uses the default Form4 instance, not a new one.
        Assert.Same(NDS_ROM_Loader.My.MyProject.Forms.Form4, mainForm)
        Assert.Equal("Description file manager", mainForm.Text)
    End Sub

    <Fact>
    Sub Form2HoldsTheFoldersOfMySettings()
        ' Default settings are shared, so values set here are what Form2 reads when it is built.
        Dim settings = NDS_ROM_Loader.My.MySettings.Default
        settings.dsromsdir = "/roms"
        settings.imgtxtpath = "/desc/"
        Using form As New NDS_ROM_Loader.Form2()
            Assert.Equal("/roms", form.TextBox1.Text)
            Assert.Equal("/desc/", form.TextBox2.Text)
            form.Show()
            form.TextBox1.Text = "/other/roms"
            form.TextBox2.Text = "/other/desc/"
        End Using
        ' Edits made after Show reach the settings, so Form2 writes text box changes back.
        Assert.Equal("/other/roms", settings.dsromsdir)
        Assert.Equal("/other/desc/", settings.imgtxtpath)
    End Sub

End Class
