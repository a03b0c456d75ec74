''' <summary>
''' Tests the overview dialog that the main list's Button6 opens, covering its range and PLU
''' selection and its RTF and CSV export, along with the main list's own export. AddRows places
''' weighings just inside and just outside one fixed window, and Choose sets that window, so totals
''' can be checked against sums worked by hand. All work on the overview happens inside the answer
''' to its dialog, which closes it again.
''' </summary>
Public Class PrehledTests
    Inherits ProgramTest

    Private Shared ReadOnly Day As New Date(2026, 3, 2)

    ''' <summary>
    ''' Of the six rows, the 8:00, 9:30:45 and 8:10 ones fall inside Choose's window, while 9:31,
    ''' 7:59 and the previous day's row fall outside. The sums are 1.25+2+16 = 19.25 for all PLUs,
    ''' 1.25+2 = 3.25 for PLU 101 and 16 for PLU 102.
    ''' </summary>
    Private Sub AddRows()
        AlneBex.database.Insert(Day.AddHours(8), "kg", 1.25, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(9).AddMinutes(30).AddSeconds(45), "kg", 2, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(9).AddMinutes(31), "kg", 4, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(7).AddMinutes(59), "kg", 8, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(8).AddMinutes(10), "ks", 16, "102", "Hrusky")
        AlneBex.database.Insert(Day.AddDays(-1).AddHours(8), "kg", 32, "101", "Jablka")
    End Sub

    ''' <summary>Chooses 2.3.2026 8:00 to 9:30 and the PLU at index plu, then selects.</summary>
    Private Shared Sub Choose(ByVal pr As AlneBex.prehled, ByVal plu As Integer)
        pr.dOD.Value = Day
        pr.dDO.Value = Day
        pr.hOD.Value = 8
        pr.miOD.Value = 0
        pr.hDO.Value = 9
        pr.miDO.Value = 30
        pr.selPlu.SelectedIndex = plu
        pr.Button6.PerformClick()
    End Sub

    ''' <summary>
    ''' Builds the total line as the report pads it: the label to 31 characters and the N-formatted
    ''' sum to 8, with columns split by " | ".
    ''' </summary>
    Private Shared Function Total(ByVal value As Double) As String
        Return "Celkem".PadRight(31) & " | " & value.ToString("N").PadLeft(8) & " | "
    End Function

    <Fact>
    Public Sub OverviewSelectsTheRangeAndThePlu()
        AddRows()
        Dim plus As String() = Nothing, all As String = "", one As String = "", icon As Image = Nothing
        Answer(Sub(f As Form)
                   Dim pr As AlneBex.prehled = CType(f, AlneBex.prehled)
                   icon = pr.Button6.Image
                   plus = pr.selPlu.Items.Cast(Of String).ToArray()
                   Choose(pr, 0)
                   all = pr.RichTextBox1.Text
                   Choose(pr, 1)
                   one = pr.RichTextBox1.Text
                   pr.Close()
               End Sub)
        Start().Button6.PerformClick()
        Assert.Equal(32, icon.Width)
        Assert.Equal({"--Vše--", "101 - Jablka", "102 - Hrusky"}, plus)
        Assert.Contains(Total(19.25), all)
        Assert.Contains(Total(3.25), one)
        ' An end of 9:30 keeps the row at 9:30:45, so the end minute counts whole, while the row
        ' at 9:31 falls outside.
        Assert.Contains(Day.AddHours(9).AddMinutes(30).AddSeconds(45).ToString, one)
        Assert.DoesNotContain(Day.AddHours(9).AddMinutes(31).ToString, all)
        Assert.DoesNotContain("Hrusky", one)
    End Sub

    <Fact>
    Public Sub OverviewExportsRtfAndCsvOnceSelected()
        AddRows()
        Dim rtf As String = IO.Path.Combine(Folder, "prehled.rtf"), csv As String = IO.Path.Combine(Folder, "prehled.csv")
        Answer(Sub(f As Form)
                   Dim pr As AlneBex.prehled = CType(f, AlneBex.prehled)
                   ' Before any selection, both exports answer with an Info message instead of a
                   ' save dialog.
                   pr.Button3.PerformClick()
                   pr.Button2.PerformClick()
                   Choose(pr, 2)
                   pr.Button3.PerformClick()
                   pr.Button2.PerformClick()
                   pr.Close()
               End Sub, Confirm(), Confirm(), Confirm(rtf), Confirm(csv))
        Start().Button6.PerformClick()
        Assert.Equal({"Přehled", "Info", "Info", "Uložit dokument", "Uložit dokument"}, Dialogs)
        Dim saved As New RichTextBox
        saved.LoadFile(rtf)
        Assert.Contains(Total(16), saved.Text)
        Dim at As Date = Day.AddHours(8).AddMinutes(10)
        ' The overview's CSV header reads Det.mn. and quotes the total label, unlike the main
        ' list's; its time field is the long time string.
        Assert.Equal({"Datum;Cas;Det.mn.;Celkem;PLU;Popis",
                      """" & at.ToShortDateString & """;""" & at.ToLongTimeString & """;""ks"";""16"";""102"";""Hrusky""",
                      """Celkem"";;;""" & (16).ToString("N").PadLeft(8) & """;"""""}, IO.File.ReadAllLines(csv))
    End Sub

    <Fact>
    Public Sub MainListExportsRtfAndCsv()
        AlneBex.database.Insert(Day.AddHours(8), "kg", 1.25, "101", "Jablka")
        AlneBex.database.Insert(Day.AddHours(9), "ks", 2, "102", "Hrusky")
        Dim rtf As String = IO.Path.Combine(Folder, "vazeni.rtf"), csv As String = IO.Path.Combine(Folder, "vazeni.csv")
        Answer(Confirm(rtf), Confirm(csv))
        Dim v As AlneBex.vazeni = Start()
        v.Button3.PerformClick()
        v.Button2.PerformClick()
        Dim saved As New RichTextBox
        saved.LoadFile(rtf)
        Assert.Contains(Total(3.25), saved.Text)
        ' In the RTF, the date column is padded to 20 characters and the unit is right-aligned in
        ' 8.
        Assert.Contains(Day.AddHours(9).ToString.PadRight(20) & " | " & "ks".PadLeft(8), saved.Text)
        Dim d As String() = Day.AddHours(9).ToString.Split(" "c)
        ' Rows come newest first, and each date is split at its space into date and time fields,
        ' which importCSV joins again; the total line's label is unquoted here.
        Assert.Equal({"Datum;Cas;Det./Mn.;Celkem;PLU;Popis",
                      """" & d(0) & """;""" & d(1) & """;""ks"";""2"";""102"";""Hrusky""",
                      """" & Day.AddHours(8).ToString.Replace(" ", """;""") & """;""kg"";""" & (1.25).ToString & """;""101"";""Jablka""",
                      "Celkem;;;""" & (3.25).ToString("N").PadLeft(8) & """;"""""}, IO.File.ReadAllLines(csv))
    End Sub
End Class
