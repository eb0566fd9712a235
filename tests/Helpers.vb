Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's forms, on their default instances, in the tests' own home (tests.runsettings).
Module Helpers
    Public ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
    Public ReadOnly SettingsFile As String = Path.Combine(Home, "rpp_receipt", "rpp_receipt.ini")
    Public ReadOnly ReceiptDatabase As String = Path.Combine(Home, "RPPCAL", "recept.mdb")
    Public ReadOnly ExclusionDatabase As String = Path.Combine(Home, "rpp_receipt", "ex_me.mdb")

    ' The settings file holding just the given lines (none: no file), then Form1 anew, shown.
    Public Function StartForm1(ParamArray settings() As String) As Form1
        Global.WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        File.Delete(SettingsFile)
        If settings.Length > 0 Then File.WriteAllLines(SettingsFile, settings)
        Dim form As Form1 = Global.WindowsApplication1.My.MyProject.Forms.Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' A database from the schema in stubs/, with rows given as table name and values.
    Public Sub MakeDatabase(ByVal file As String, ByVal schema As String, ParamArray rows()() As Object)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.Delete(file)
        Using connection As New SqliteConnection("Data Source=" & file)
            connection.Open()
            Using command = connection.CreateCommand()
                command.CommandText = IO.File.ReadAllText(Path.Combine("stubs", schema))
                command.ExecuteNonQuery()
            End Using
            For Each row In rows
                Using command = connection.CreateCommand()
                    command.CommandText = "INSERT INTO " & row(0) & " VALUES (" & String.Join(",", Enumerable.Repeat("?", row.Length - 1)) & ")"
                    For Each value In row.Skip(1)
                        command.Parameters.Add(New SqliteParameter() With {.Value = value})
                    Next
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Public Sub Click(ByVal button As Button)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ' A key pressed in a control, as its KeyDown handlers get it.
    Public Sub Press(ByVal control As Control, ByVal key As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyEventArgs(key)})
        Application.DoEvents()
    End Sub

    ' A mouse press and release on a grid's cell, as its mouse handlers get them.
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer)
        Dim cell = grid.GetCellDisplayRectangle(column, row, False)
        For Each handler In {"OnMouseDown", "OnMouseUp"}
            GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)})
        Next
        Application.DoEvents()
    End Sub
End Module
