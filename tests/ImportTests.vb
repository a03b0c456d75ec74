''' <summary>
''' Checks the import paths end to end: CSV written by the program's own export is read back, and
''' the table vazeni of a SQLite3 file is listed and inserted. Each test queues its dialog answers,
''' clicks the main list's buttons, then compares the dialog titles and the listed rows.
''' </summary>
Public Class ImportTests
    Inherits ProgramTest

    Private Shared ReadOnly Day As New Date(2026, 3, 2)

    ''' <summary>
    ''' Button1 of importCSV, which importDB inherits, inserts every listed row through
    ''' database.Import and closes the dialog.
    ''' </summary>
    Private Shared Sub Import(ByVal f As Form)
        CType(f.Controls("Button1"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub CsvExportedByTheProgramImportsBack()
        AlneBex.database.Insert(Day.AddHours(8), "kg", 1.25, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(9).AddSeconds(5), "ks", 2, "102", "Hrusky")
        Dim csv As String = IO.Path.Combine(Folder, "vazeni.csv")
        ' Answers the export's save dialog, the file chooser, then the import dialog; the row at
        ' 9:00:05 checks that seconds survive the split into date and time columns.
        Answer(Confirm(csv), Confirm(csv), AddressOf Import)
        Dim v As AlneBex.vazeni = Start()
        v.Button2.PerformClick()
        v.Button1.PerformClick()
        Assert.Equal({"Uložit dokument", "Vyberte soubor pro import", "Import CSV"}, Dialogs)
        Dim shown As String() = Rows(v.ListView1)
        Assert.Equal(4, shown.Length)
        Assert.Equal(shown.Skip(2).OrderBy(Function(r) r), shown.Take(2).OrderBy(Function(r) r))
    End Sub

    <Fact>
    Public Sub CsvImportsNothingWithoutImportovatOrWithOnlyTheHeader()
        AlneBex.database.Insert(Day, "kg", 1.25, "101", "Jablka")
        Dim csv As String = IO.Path.Combine(Folder, "vazeni.csv"), header As String = IO.Path.Combine(Folder, "header.csv")
        IO.File.WriteAllText(header, "Datum;Cas;Det./Mn.;Celkem;PLU;Popis" & vbCrLf)
        ' Starting at -1 makes the assert fail if the import dialog never appeared.
        Dim listed As Integer = -1
        Answer(Confirm(csv), Confirm(csv), Sub(f As Form)
                                              listed = CType(f, AlneBex.importCSV).ListView1.Items.Count
                                              f.Close()
                                          End Sub, Confirm(header), AddressOf Import)
        Dim v As AlneBex.vazeni = Start()
        v.Button2.PerformClick()
        v.Button1.PerformClick()
        v.Button1.PerformClick()
        ' The export holds a header, one row and a total line, and only the row has a date in its
        ' first field, so one row is listed; the header-only file lists none, so nothing is added.
        Assert.Equal(1, listed)
        Assert.Equal(1, v.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub DbImportsTheRowsOfItsTableVazeni()
        Dim db As String = IO.Path.Combine(Folder, "import.db"), main As String = AlneBex.database.ConnStr
        AlneBex.database.ConnStr = NewDatabase("import.db")
        AlneBex.database.Insert(Day.AddHours(8), "kg", 1.25, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(9), "ks", 2, "102", "Hrusky")
        ' Restored before Start, so the imported rows land in the test's main database rather than
        ' in import.db.
        AlneBex.database.ConnStr = main
        Answer(Confirm(db), AddressOf Import)
        Dim v As AlneBex.vazeni = Start()
        v.Button4.PerformClick()
        Assert.Equal({Day.AddHours(9).ToString & "|ks|2|102|Hrusky", Day.AddHours(8).ToString & "|kg|" & (1.25).ToString & "|101|Jablka"}, Rows(v.ListView1))
    End Sub

    <Fact>
    Public Sub DbWithoutTableVazeniReportsItAndImportsNothing()
        Dim db As String = IO.Path.Combine(Folder, "empty.db")
        IO.File.WriteAllText(db, "")
        Answer(Confirm(db), Confirm(), AddressOf Import)
        Dim v As AlneBex.vazeni = Start()
        v.Button4.PerformClick()
        ' ReadFile runs in Load, so its error message comes before the dialog itself; the empty
        ' file opens as a database that lacks table vazeni.
        Assert.Equal({"Vyberte soubor pro import", "Chyba", "Import DB"}, Dialogs)
        Assert.Empty(v.ListView1.Items)
    End Sub
End Class
