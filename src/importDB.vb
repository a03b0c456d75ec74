Public Class importDB
    Dim fileName As String

    Sub New(ByVal fileName As String)
        InitializeComponent()
        Me.fileName = fileName
    End Sub

    Private Sub importDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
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

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        database.Import(ListView1.Items)
        Me.Close()
    End Sub
End Class
