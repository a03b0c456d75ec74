' Builds a filterable report from the vazeni table. On load, the distinct plu/popis pairs fill
' both the selPlu combo box and the parallel `sort` list. Button6 reads the rows in a date-time
' range, optionally limited to the chosen plu, and builds two outputs at once: a fixed-width text
' shown in RichTextBox1 and a semicolon-separated CSV string. Button3 and Button2 save those two
' outputs, so each export only has content after a successful query.
Imports System.IO
Public Class prehled
    ''' <summary>
    ''' Both strings are rebuilt from scratch on every Button6 click. Button2 treats an empty MyCsv
    ''' as "nothing to export".
    ''' </summary>
    Dim MyText As String = ""
    Dim MyCsv As String = ""


    Private Sub prehled_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillSort()
    End Sub
    ''' <summary>
    ''' Each entry is a two-item ArrayList holding plu and popis. Entries are in the same order as
    ''' the combo items that follow the placeholder, so combo index i maps to sort(i - 1).
    ''' </summary>
    Private sort As ArrayList
    Private Sub FillSort()
        sort = New ArrayList
        Dim cn As New OleDb.OleDbConnection(database.ConnStr)
        ' Grouping on both columns yields one row per distinct pair, so a plu stored with two
        ' different popis values appears twice.
        Dim cmd As New OleDb.OleDbCommand("Select plu, popis FROM vazeni group by plu, popis order by plu", cn)
        Dim inner As ArrayList

        Try
            cn.Open()
            ' The inner Try reports reader errors while still letting the connection be closed.
            ' The outer Try catches failures to open the connection.
            Try
                Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
                selPlu.Items.Clear()
                selPlu.BeginUpdate()
                ' Index 0 means no plu filter, which is why Button6 subtracts one before indexing
                ' `sort`.
                selPlu.Items.Add("--Vše--")
                While reader.Read()

                    inner = New ArrayList
                    inner.Add(reader.GetString(0))
                    inner.Add(reader.GetString(1))
                    sort.Add(inner)
                    selPlu.Items.Add(reader.GetString(0) + " - " + reader.GetString(1))
                End While
                selPlu.EndUpdate()
                selPlu.SelectedIndex = 0
                reader.Close()
            Catch exc2 As Exception
                MsgBox(exc2.Message + vbCr + vbCr + Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")

            End Try

            cn.Close()
            cn.Dispose()
        Catch exc As Exception
            MsgBox(exc.Message + vbCr + vbCr + Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try

    End Sub

    ''' <summary>
    ''' Repaints the whole client area with a semi-transparent diagonal gradient and disposes the
    ''' brush after each paint.
    ''' </summary>
    Private Sub prehled_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim brush As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Color.FromArgb(80, Color.Teal), Color.FromArgb(40, Color.PowderBlue), Drawing2D.LinearGradientMode.BackwardDiagonal)
        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()
    End Sub


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim cn As New OleDb.OleDbConnection(database.ConnStr)
        ' Date parts are joined without zero padding, so month 3, day 7, hour 9 and minute 5 give
        ' "-3-7 9:5:00". The :00 and :59 seconds make both end minutes fully included.
        Dim dateFrom As String = dOD.Value.Year & "-" & dOD.Value.Month & "-" & dOD.Value.Day & " " & hOD.Value & ":" & miOD.Value & ":00"
        Dim dateTo As String = dDO.Value.Year & "-" & dDO.Value.Month & "-" & dDO.Value.Day & " " & hDO.Value & ":" & miDO.Value & ":59"
        Dim plu As String = ""
        Dim sql As String = ""
        If selPlu.SelectedIndex > 0 Then
            Dim pair As ArrayList = sort(selPlu.SelectedIndex - 1)

            plu = pair(0)
            sql = "Select * FROM vazeni where dt>=#" + dateFrom + "# and dt<=#" + dateTo + "# and plu=? order by dt desc"
        Else
            sql = "Select * FROM vazeni where dt>=#" + dateFrom + "# and dt<=#" + dateTo + "# order by dt desc"
        End If
        Dim cmd As New OleDb.OleDbCommand(sql, cn)
        ' OleDb binds ? placeholders by position, so only the order of added parameters matters,
        ' not the "@plu" name.
        If selPlu.SelectedIndex > 0 Then
            cmd.Parameters.AddWithValue("@plu", plu)
        End If

        Try
            cn.Open()
            Try
                Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()
                Me.MyText = "Protokol vážení" + vbCr + vbCr
                Me.MyText += "Datum a čas".PadRight(20) + " | "
                Me.MyText += "Det./mn.".PadRight(8) + " | "
                Me.MyText += "Celkem".PadRight(8) + " | " + vbNewLine

                Me.MyText += "PLU" + vbNewLine
                Me.MyText += "".PadLeft(44, "-"c) + vbNewLine

                Me.MyCsv = "Datum;"
                Me.MyCsv += "Cas;"
                Me.MyCsv += "Det.mn.;"
                Me.MyCsv += "Celkem;"
                Me.MyCsv += "PLU;"
                Me.MyCsv += "Popis" + vbNewLine

                Dim s As Double = 0
                While reader.Read()

                    ' Columns are read by position from Select *: 1 is a date-time, 2 and 4–5 are
                    ' strings, and 3 is a double.
                    Me.MyText += reader.GetDateTime(1).ToString.PadRight(20) + " | "
                    Me.MyText += reader.GetString(2).PadLeft(8) + " | "
                    Me.MyText += reader.GetDouble(3).ToString.PadLeft(8) + " | " + vbNewLine
                    Me.MyText += reader.GetString(4) + " " + reader.GetString(5) + vbNewLine + vbNewLine
                    Me.MyText += "".PadLeft(44, "-"c) + vbNewLine


                    Me.MyCsv += """" + reader.GetDateTime(1).ToShortDateString + """" + ";"
                    Me.MyCsv += """" + reader.GetDateTime(1).ToLongTimeString + """" + ";"
                    Me.MyCsv += """" + reader.GetString(2) + """" + ";"
                    Me.MyCsv += """" + reader.GetDouble(3).ToString() + """" + ";"
                    Me.MyCsv += """" + reader.GetString(4) + """" + ";"
                    Me.MyCsv += """" + reader.GetString(5) + """" + vbNewLine

                    ' With no rows, s stays 0 and the report still prints a zero total.
                    ' ToString("N") uses the current culture's separators and two decimals.
                    s += reader.GetDouble(3)
                End While

                Me.MyText += "Celkem".PadRight(31) + " | "
                Me.MyText += s.ToString("N").PadLeft(8) + " | " & vbNewLine & vbNewLine

                Me.MyText += "Tištěno dne: " & Now.ToString & vbNewLine & vbNewLine
                ' "Celkem" followed by two empty fields puts the total in the fourth CSV column,
                ' under the Celkem header.
                Me.MyCsv += """Celkem"";;;"
                Me.MyCsv += """" + s.ToString("N").PadLeft(8) + """" + ";" + """""" + vbNewLine
                reader.Close()
                ' The text box is only updated after the whole loop succeeds.
                Me.RichTextBox1.Text = Me.MyText
            Catch exc2 As Exception
                MsgBox(exc2.Message + vbCr + vbCr + Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")

            End Try

            cn.Close()
            cn.Dispose()
        Catch exc As Exception
            MsgBox(exc.Message + vbCr + vbCr + Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The RTF export checks the text box content, while the CSV export checks MyCsv.
        If Me.RichTextBox1.Text.Length = 0 Then
            MsgBox("Nejsou data pro export", MsgBoxStyle.Information, "Info")
            Exit Sub
        End If
        Dim dlg As New SaveFileDialog
        dlg.Filter = "RTF Dokument|*.rtf"
        dlg.Title = "Uložit dokument"
        dlg.ShowDialog()
        ' The dialog result is not checked. Cancelling leaves FileName empty, so nothing is saved.
        If dlg.FileName <> "" Then
            Me.RichTextBox1.SaveFile(dlg.FileName)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Me.MyCsv.Length = 0 Then
            MsgBox("Nejsou data pro export", MsgBoxStyle.Information, "Info")
            Exit Sub
        End If
        Dim dlg As New SaveFileDialog
        dlg.Filter = "CSV Dokument|*.csv"
        dlg.Title = "Uložit dokument"
        dlg.ShowDialog()
        If dlg.FileName <> "" Then
            ' A StreamWriter opened on a path overwrites any existing file and writes UTF-8.
            Dim c As New StreamWriter(dlg.FileName)
            c.Write(Me.MyCsv)
            c.Close()
        End If
    End Sub

End Class
