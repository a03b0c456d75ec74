''' <summary>
''' The dialog of importCSV, listing and importing the table vazeni of a SQLite3 file instead.
''' </summary>
Public Class importDB

    Sub New(ByVal fileName As String)
        MyBase.New(fileName)
        InitializeComponent()
    End Sub

    Protected Overrides Sub ReadFile()
        ' The SQLite3 file has the program's own table vazeni.
        Dim conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & fileName & ";FailIfMissing=True")
        Dim comm As New Mono.Data.Sqlite.SqliteCommand("Select dt, vhdata, hmot, plu, popis FROM vazeni", conn)
        Try
            conn.Open()
            Dim read As Mono.Data.Sqlite.SqliteDataReader = comm.ExecuteReader
            While read.Read
                ListView1.Items.Add(New ListViewItem(New String() {"", read.GetDateTime(0).ToString, read.GetString(1), read.GetDouble(2).ToString, read.GetString(3), read.GetString(4)}))
            End While
            read.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
        conn.Close()
        conn.Dispose()
    End Sub
End Class
