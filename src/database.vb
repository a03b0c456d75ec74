''' <summary>
''' The program's database file beside the executable (created by the build from schema.sql), and
''' the insert of one weighing that the scale and both imports share.
''' </summary>
Module database
    Public ConnStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Application.StartupPath, "AlneBex.mdb")

    Public Sub Insert(ByVal dt As Date, ByVal vhdata As String, ByVal hmot As Double, ByVal plu As String, ByVal popis As String)
        Dim conn As New OleDb.OleDbConnection(ConnStr)
        Dim comm As New OleDb.OleDbCommand("Insert into vazeni (dt, vhdata, hmot, plu, popis) values (?, ?, ?, ?, ?)", conn)
        comm.Parameters.AddWithValue("@dt", dt)
        comm.Parameters.AddWithValue("@vhdata", vhdata)
        comm.Parameters.AddWithValue("@hmot", hmot)
        comm.Parameters.AddWithValue("@plu", plu)
        comm.Parameters.AddWithValue("@popis", popis)
        conn.Open()
        Try
            comm.ExecuteNonQuery()
        Finally
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the weighings of an import dialog's list, whose columns are those of the main list.
    ''' </summary>
    Public Sub Import(ByVal items As ListView.ListViewItemCollection)
        Try
            For Each item As ListViewItem In items
                Insert(CDate(item.SubItems(1).Text), item.SubItems(2).Text, CDbl(item.SubItems(3).Text), item.SubItems(4).Text, item.SubItems(5).Text)
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub
End Module
