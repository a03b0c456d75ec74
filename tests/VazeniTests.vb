''' <summary>
''' Tests the main list and the scale input: the list's size and order, a start without a port, and
''' printouts appended to the COM4 file, which the program's SerialPort reads as a file in a
''' background thread. WaitFor pumps the message loop until the expected rows appear.
''' </summary>
Public Class VazeniTests
    Inherits ProgramTest

    Private Shared ReadOnly Day As New Date(2026, 3, 2)

    <Fact>
    Public Sub ListShowsTheNewest100NewestFirst()
        ' Weights are i/4, so the newest row, i = 101, weighs 25.25, and the oldest, i = 1, is the
        ' one left out of the 100.
        For i As Integer = 1 To 101
            AlneBex.database.Insert(Day.AddMinutes(i), "kg", i / 4, "P" & i, "Zboží " & i)
        Next
        Dim list As ListView = Start().ListView1
        Assert.Equal(100, list.Items.Count)
        Assert.Equal("101", list.Items(0).Text)
        Assert.Equal(Day.AddMinutes(101).ToString & "|kg|" & (25.25).ToString & "|P101|Zboží 101", Rows(list)(0))
        Assert.Equal("2", list.Items(99).Text)
    End Sub

    <Fact>
    Public Sub StartWithoutScaleReportsItAndStillShowsTheList()
        ' Without COM4, opening the port fails and the program shows Chyba, yet it still lists the
        ' row.
        IO.File.Delete("COM4")
        AlneBex.database.Insert(Day, "kg", 1.5, "101", "Jablka")
        Answer(Confirm())
        Dim list As ListView = Start().ListView1
        Assert.Equal({"Chyba"}, Dialogs)
        Assert.Equal(1, list.Items.Count)
        ' A scale on another port is opened on that port.
        IO.File.WriteAllText("COM5", "")
        Call New AlneBex.vazeni(5).Dispose()
        ' Dialogs is unchanged and unexpected stays empty, so opening COM5 raised no error.
        Assert.Equal({"Chyba"}, Dialogs)
    End Sub

    Private Shared Sub Print(ByVal printout As String)
        IO.File.AppendAllText("COM4", printout)
    End Sub

    <Fact>
    Public Sub EachPrintoutOfTheScaleIsSavedAndListed()
        Dim list As ListView = Start().ListView1
        Dim before As Date = Date.Today
        Print("02.03.2026 10:15" & vbLf & "Product id 101" & vbLf & "Product Jablka" & vbLf & "Net Weigh" & vbLf & "   1.250 kg" & vbLf)
        WaitFor(Function() list.Items.Count = 1)
        Print("02.03.2026 10:16" & vbLf & "Product id 102" & vbLf & "Product Hrusky" & vbLf & "Net Weigh" & vbLf & "  12.500 kg" & vbLf)
        WaitFor(Function() list.Items.Count = 2)
        Dim shown As String() = Rows(list)
        Assert.Equal(2, shown.Length)
        Assert.EndsWith("|kg|" & (12.5).ToString & "|102|Hrusky", shown(0))
        Assert.EndsWith("|kg|" & (1.25).ToString & "|101|Jablka", shown(1))
        ' The listed time is compared with the day the test began rather than with the printed
        ' date line.
        Assert.True(CDate(shown(0).Split("|"c)(0)) >= before)
    End Sub

    <Fact>
    Public Sub PrintoutsWithoutAWeightBelow999SaveNothing()
        Dim list As ListView = Start().ListView1
        Print("Product id 101" & vbLf & "Product Jablka" & vbLf & "Total" & vbLf & "   1.250 kg" & vbLf)
        Print("Product id 102" & vbLf & "Product Hrusky" & vbLf & "Net Weigh" & vbLf & "1000.000 kg" & vbLf & "   2.000 g" & vbLf)
        ' After the first row arrives, the pause and DoEvents give any other saved row time to
        ' show before the rows are checked.
        WaitFor(Function() list.Items.Count > 0)
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        ' Only the 2.000 g line is saved from the two printouts: the first lacks Net Weigh, and
        ' 1000.000 kg is rejected.
        Assert.Equal({"|g|2|102|Hrusky"}, Rows(list).Select(Function(r) r.Substring(r.IndexOf("|"))))
    End Sub
End Class
