Imports System.Text

' The settings file, read and written through kernel32's profile strings (stubs/kernel32.c off Windows).
Public Class SettingsTests

    <Fact>
    Public Sub Form1LoadReadsTheSettingsAndTheConfigText()
        Dim config = Path.Combine(Home, "other", "RPPCFG.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(config))
        ' The config text is written in Shift-JIS as "KEY = value" lines.
        File.WriteAllText(config, "JUSHO = 東京都千代田区丸の内1-1" & vbCrLf & "YKKNAME = さくら薬局" & vbCrLf &
                          "NAME = 管理薬剤師：山田太郎" & vbCrLf & "YTEL = 03-1234-5678" & vbCrLf & "YFAX = 03-1234-5679" & vbCrLf,
                          Encoding.GetEncoding("Shift-JIS"))
        ' The settings name the database, the config file, the printer and a custom heading, one
        ' section each.
        Dim form = StartForm1("[RPPMAN]", "dir=/data/other.mdb", "[RPP_cfg]", "cfg=" & config,
                              "[RPP_printer]", "printer=Office_Printer", "[RPP_heading]", "heading=3", "heading_name=領収証明書")
        Assert.Equal("/data/other.mdb", form.dir_mdb)
        Assert.Equal(config, form.dir_cfg)
        Assert.Equal("3", form.head)
        Assert.Equal("領収証明書", form.name3)
        Assert.Equal("Office_Printer", form.PrintDocument1.PrinterSettings.PrinterName)
        ' NAME keeps only the text after its full-width colon.
        Assert.Equal({"東京都千代田区丸の内1-1", "さくら薬局", "山田太郎", "03-1234-5678", "03-1234-5679"},
                     {form.yakyoku_adress, form.yakyoku_name, form.yakuzaishi, form.tel, form.fax})
    End Sub

    <Fact>
    Public Sub AValueKeptIsReadAtTheNextStartBesideTheOthers()
        Dim form = StartForm1("[RPP_heading]", "heading=2")
        ' The write adds the RPPMAN section while keeping heading=2 in the existing RPP_heading
        ' section.
        form.IniFileWrite("RPPMAN", "dir", "/data/kept.mdb", form.documentPath)
        form.IniFileWrite("RPP_heading", "heading_name", "領収書", form.documentPath)
        ' Form1 restarts with the lines read back from disk, so all three values must have come
        ' from the rewritten file.
        form = StartForm1(File.ReadAllLines(SettingsFile))
        Assert.Equal("/data/kept.mdb", form.dir_mdb)
        Assert.Equal("2", form.head)
        Assert.Equal("領収書", form.name3)
    End Sub

    <Fact>
    Public Sub ASettingsFileWithoutTheKeysGivesTheDefaults()
        ' The sections are present but without the keys Form1 reads, so each value falls back to
        ' its default.
        Dim form = StartForm1("[RPPMAN]", "other=1", "[RPP_heading]")
        ' The default paths are built with backslashes, so they are turned into slashes before
        ' comparing.
        Assert.Equal(Path.Combine(Home, "RPPCAL", "recept.mdb"), form.dir_mdb.Replace("\", "/"))
        Assert.Equal(Path.Combine(Home, "RPPCAL", "RPPCFG.txt"), form.dir_cfg.Replace("\", "/"))
        Assert.Equal("1", form.head)
        Assert.Equal("", form.name3)
    End Sub
End Class
