''' <summary>
''' Start-up defaults and two dialogs: each test restarts Form1 through StartForm1, opens a dialog
''' that disables Form1, and checks how the dialog's buttons set Form1's state and re-enable it.
''' </summary>
Public Class StartAndDialogsTests

    <Fact>
    Public Sub Form1LoadsWithoutSettingsFileAtTheDefaults()
        Dim form = StartForm1()
        Assert.Equal(Path.Combine(Home, "RPPCAL", "recept.mdb"), form.dir_mdb.Replace("\", "/"))
        Assert.Equal("1", form.head)
        ' The Reiwa year is the calendar year minus 2018.
        Assert.StartsWith("令和" & (Today.Year - 2018).ToString() & "年", form.tDate)
    End Sub

    <Fact>
    Public Sub Form3SetsTheHeadingKeptForTheNextStartAndRefusesAnEmptyCustomOne()
        Dim form = StartForm1()
        form.頭書き設定ToolStripMenuItem.PerformClick()
        Assert.False(form.Enabled)
        Dim dialog = Global.WindowsApplication1.My.MyProject.Forms.Form3
        dialog.RadioButton3.Checked = True
        dialog.TextBox1.Text = ""
        ' A blank custom heading sets an error, leaves head at "1" and keeps Form1 disabled.
        Click(dialog.Button1)
        Assert.NotEqual("", dialog.ErrorProvider1.GetError(dialog.TextBox1))
        Assert.Equal("1", form.head)
        Assert.False(form.Enabled)

        dialog.TextBox1.Text = "医療費領収証明書"
        Click(dialog.Button1)
        Assert.False(dialog.Visible)
        Assert.True(form.Enabled)
        Assert.Equal({"3", "医療費領収証明書"}, {form.head, form.name3})
        ' Restarting from the saved file shows that OK also persisted the heading.
        form = StartForm1(File.ReadAllLines(SettingsFile))
        Assert.Equal({"3", "医療費領収証明書"}, {form.head, form.name3})
    End Sub

    <Fact>
    Public Sub Form4NoGivesForm1Back()
        Dim form = StartForm1()
        Click(form.Button4)
        Assert.False(form.Enabled)
        Dim dialog = Global.WindowsApplication1.My.MyProject.Forms.Form4
        Assert.Equal("終了しますか？", dialog.Label1.Text)
        ' Only No is clicked, because Yes ends the process with End.
        Click(dialog.Button2)
        Assert.True(form.Enabled)
        Assert.False(dialog.Visible)
    End Sub
End Class
