Public Class importCSV
    Protected fileName As String

    Sub New(ByVal fileName As String)
        InitializeComponent()
        Me.fileName = fileName
    End Sub

    Private Sub importCSV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadFile()
    End Sub

    ''' <summary>
    ''' Lists the weighings of the file in ListView1, in the columns of the main list.
    ''' </summary>
    Protected Overridable Sub ReadFile()
        Try
            ' Reads the CSV that the program exports: the header and the total line are skipped,
            ' since their first field is not a date.
            For Each line As String In IO.File.ReadAllLines(fileName)
                Dim f As String() = line.Split(";"c)
                For i As Integer = 0 To f.Length - 1
                    f(i) = f(i).Trim(""""c)
                Next
                If f.Length = 6 AndAlso IsDate(f(0)) Then
                    ListView1.Items.Add(New ListViewItem(New String() {"", CDate(f(0) & " " & f(1)).ToString, f(2), CDbl(f(3)).ToString, f(4), f(5)}))
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        database.Import(ListView1.Items)
        Me.Close()
    End Sub
End Class
