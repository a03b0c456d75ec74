''' <summary>
''' A user control that turns a serial scale's text printout into saved weighings and lists the
''' newest 100 of them, with RTF and CSV export and import dialogs. Data arrives on the serial
''' port's own thread in DataReceivedHandler, which parses the lines into the shared fields mplu,
''' mpopis, mhmot and mmj. It then uses Invoke on the m_UpdateScreen delegate to run SaveWeighing on
''' the UI thread, which inserts a row and calls LoadData to refill ListView1. Both exports and the
''' running totals read ListView1's sub-items by position, so they depend on the column order
''' LoadData builds.
''' </summary>
Friend Class vazeni
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' The handler is attached before Open so nothing read right after opening is missed. A comPort
    ''' of 3 opens "COM3". If opening fails the error is shown and the control works on without
    ''' serial input.
    ''' </summary>
    Sub New(ByVal comPort As Integer)
        InitializeComponent()
        PortNo = comPort
        m_UpdateScreen = New UpdateScreen(AddressOf SaveWeighing)
        Try
            SerialPort = New System.IO.Ports.SerialPort("COM" & PortNo)
            AddHandler SerialPort.DataReceived, AddressOf DataReceivedHandler
            SerialPort.Open()
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub

    Dim ComVaha As Integer = 4

    Private sproto As Integer = 0 '0-žádné,1-EMT,mettler-toledo 
    ''' <summary>
    ''' Field initialisers run before the constructor body, so this default of 4 is always replaced
    ''' by the constructor's argument.
    ''' </summary>
    Dim PortNo As Integer = ComVaha

    Dim RunWorker As Boolean = True
    Dim isRunning As Boolean = False
    Dim isProgres As Boolean = False
    Dim LastSaved As Double = 0
    Dim MyTare As Double = 0

    Dim DataRec As String = ""


    ''' <summary>
    ''' The parsed values live in fields, not locals, so they survive between DataReceived events: a
    ''' product id from one chunk can pair with a weight from a later one, and mplu is never cleared
    ''' after a save.
    ''' </summary>
    Dim mplu As String = ""
    Dim mpopis As String = ""
    Dim mhmot As String = ""
    Dim mmj As String = ""
    Dim isVaha As Boolean = False

    Dim ldate As String = ""
    Dim mdate As String = ""

    ''' <summary>
    ''' Matches SaveWeighing's signature so Invoke can marshal the parsed values from the serial
    ''' thread to the UI thread.
    ''' </summary>
    Private Delegate Sub UpdateScreen(ByVal plu As String, ByVal popis As String, ByVal mj As String, ByVal hmot As Double)
    Dim m_UpdateScreen As UpdateScreen

    Private Sub vazeni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub vazeni_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' Alpha 80 and 40 keep both gradient ends mostly transparent.
        Dim bk1 As Color = Color.FromArgb(80, Color.Teal)
        Dim bk2 As Color = Color.FromArgb(40, Color.PowderBlue)
        ' A gradient brush can't be made on an empty rectangle, as when the form is minimised.
        If Me.ClientRectangle.Width = 0 OrElse Me.ClientRectangle.Height = 0 Then Exit Sub
        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush(Me.ClientRectangle, bk1, bk2, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal)
        e.Graphics.FillRectangle(brush, Me.ClientRectangle)
        brush.Dispose()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DataReceivedHandler(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)

        Dim serial As System.IO.Ports.SerialPort = CType(sender, System.IO.Ports.SerialPort)
        ' ReadExisting returns only what is buffered now, so one printout can be split across
        ' several events.
        Dim indata As String = serial.ReadExisting()
        Console.WriteLine("Precteno:" + vbCr + indata + vbCr)
        System.Threading.Thread.Sleep(300)

        ' Chunks with fewer than two non-blank characters are ignored.
        If (indata.Trim.Length > 1) Then

            Try
                ' Lines are split on LF only, so each keeps any trailing CR; the Trim calls and
                ' Contains checks tolerate it.
                Dim vystupy() As String = indata.Split(vbLf)

                If (vystupy.Length > 0) Then
                    Dim found As Boolean = False

                    For Each vystup As String In vystupy
                        If IsDate(vystup.Trim) Then
                            mdate = vystup.Trim
                        End If

                        ' A line "Product id 123" gives mplu "123"; the next check excludes it so
                        ' it is not also taken as the description.
                        If vystup.Contains("Product id") Then
                            mplu = vystup.Replace("Product id", "").Trim
                        End If

                        If (vystup.Contains("Product") And (Not vystup.Contains("Product id"))) Then
                            mpopis = vystup.Replace("Product", "").Trim
                        End If

                        If isVaha Then
                            ' The weight line is the one after the line containing "Weigh": its
                            ' first 8 characters are the value and characters 9 to 12 the unit, as
                            ' many of them as the line has. A line shorter than 8 characters throws,
                            ' and the catch below clears isVaha.
                            mhmot = vystup.Substring(0, 8).Trim()
                            ' The dot is swapped for a comma before the value is checked and
                            ' converted with the current culture.
                            If IsNumeric(mhmot.Replace(".", ",")) Then
                                ' Only values below 999 are accepted; for 1200 isVaha stays True
                                ' and the next line is tried as the weight instead.
                                If (CType(mhmot.Replace(".", ","), Double) < 999) Then
                                    ' Mid is 1-based, so this takes up to four characters starting
                                    ' at position 10; for "  12.345 kg" mhmot is "12.345" and mmj
                                    ' is "kg".
                                    mmj = Mid(vystup, 10, 4).Trim()
                                    isVaha = False

                                    found = True

                                    ' Stops at the first accepted weight, so later lines in the
                                    ' same chunk are not parsed.
                                    Exit For
                                End If
                            End If
                        End If

                        ' Set after the weight check, so the "Weigh" line itself is never read as
                        ' a weight. A "Weigh" line at the end of a chunk leaves the flag set, and
                        ' the next chunk's first line is then read as the weight.
                        If (vystup.Contains("Weigh")) Then isVaha = True 'nastavim příznak ukládání vážících dat

                    Next

                    'pokud jsem našel data pro vážení můžu uložit
                    If found Then

                        If mplu.Length > 0 And mhmot.Length > 0 And IsNumeric(mhmot.Replace(".", ",")) Then
                            ' Invoke blocks the serial thread until SaveWeighing, including its
                            ' LoadData, has finished on the UI thread.
                            Invoke(m_UpdateScreen, New Object() {mplu, mpopis, mmj, CType(mhmot.Replace(".", ","), Double)})
                        End If

                    End If

                End If

            Catch ex As Exception
                ' Any parse error drops the rest of the chunk and resets only isVaha; the other
                ' parsed fields keep their values.
                isVaha = False
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Saves the weighing that DataReceivedHandler has found, then reloads the list.
    ''' </summary>
    Private Sub SaveWeighing(ByVal plu As String, ByVal popis As String, ByVal mj As String, ByVal hmot As Double)
        Try
            ' The timestamp is taken here, when the row is saved. LoadData runs even if the insert
            ' fails.
            database.Insert(Now, mj, hmot, plu, popis)
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
        LoadData()
    End Sub

    Private Sub LoadData()
        Dim conn As New System.Data.OleDb.OleDbConnection(database.ConnStr)
        ' Newest first by id, so the list shows the latest 100 rows.
        Dim comm As New System.Data.OleDb.OleDbCommand("Select top 100 * FROM vazeni order by id desc", conn)
        Dim data As New ArrayList
        Try
            conn.Open()
            Try

                Dim read As System.Data.OleDb.OleDbDataReader = comm.ExecuteReader

                While read.Read
                    Dim subs As String() = New String(5) {}
                    ' Columns are read by position and type: an integer, a date, a string, a
                    ' double and two strings. A NULL or a different type throws into the inner
                    ' catch.
                    subs(0) = read.GetInt32(0).ToString
                    subs(1) = read.GetDateTime(1).ToString
                    subs(2) = read.GetString(2)
                    subs(3) = read.GetDouble(3).ToString
                    subs(4) = read.GetString(4)
                    subs(5) = read.GetString(5)

                    data.Add(New ListViewItem(subs))
                End While


                ' The list is cleared only after every row has been read, so a read error leaves
                ' the previous list on screen.
                ListView1.Items.Clear()
                ListView1.BeginUpdate()
                ListView1.Items.AddRange(data.ToArray(GetType(ListViewItem)))
                ListView1.EndUpdate()

                read.Close()
            Catch ex As Exception
                MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
            End Try
            ' The inner catch ensures this close is reached even when reading fails.
            conn.Close()
            conn.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & vbCr & vbCr & System.Environment.StackTrace, MsgBoxStyle.Critical, "Chyba")
        End Try
    End Sub

    Private Sub vazeni_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Forces a full repaint so the gradient is redrawn over the new client size.
        Me.Refresh()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim savefile As New System.Windows.Forms.SaveFileDialog
        savefile.Filter = "RTF Dokument|*.rtf"
        savefile.Title = "Uložit dokument"
        savefile.ShowDialog()

        Dim txt As String = "Protokol vážení" & vbCr & vbCr

        ' Cancelling the dialog leaves FileName empty, so nothing is written.
        If Not savefile.FileName = "" Then


            txt &= "Datum a čas".PadRight(20) & " | "
            txt &= "Det./mn.".PadRight(8) & " | "
            txt &= "Celkem".PadRight(8) & " | "
            txt &= "PLU".PadRight(8) & " | "
            txt &= "Popis".PadRight(30) & vbCrLf
            txt &= "".PadLeft(71, "-"c) & vbCrLf

            Dim cel As Double = 0

            For i As Integer = 0 To ListView1.Items.Count - 1
                txt &= ListView1.Items.Item(i).SubItems(1).Text.PadRight(20) & " | " '- datum -'
                txt &= ListView1.Items.Item(i).SubItems(2).Text.PadLeft(8) & " | " '- detail -'
                txt &= ListView1.Items.Item(i).SubItems(3).Text.PadLeft(8) & " | " 'hmotnost'
                txt &= ListView1.Items.Item(i).SubItems(4).Text.PadLeft(8) & " | " 'plu'
                txt &= ListView1.Items.Item(i).SubItems(5).Text & vbCrLf '   'popis'
                txt &= "".PadLeft(71, "-"c) & vbCrLf

                ' The weight text was made by Double.ToString in the current culture, so it
                ' converts back with that culture.
                cel += CType(ListView1.Items.Item(i).SubItems(3).Text, Double)
            Next

            ' 31 is the width of the date column, the separator and the second column, so the
            ' total lands under the "Celkem" heading.
            txt &= "Celkem".PadRight(31) & " | "
            txt &= cel.ToString("N").PadLeft(8) & " | " & vbCrLf & vbCrLf

            '- paticka -'
            txt &= "Tištěno dne: " & Now.ToString & vbCrLf & vbCrLf

            Dim rtf As New System.Windows.Forms.RichTextBox

            rtf.AppendText(txt)
            ' A monospaced font keeps the padded columns aligned.
            rtf.Font = New Font("Lucida Console", 9)
            rtf.SaveFile(savefile.FileName)
            rtf.Dispose()

        End If
    End Sub


    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim savefile As New System.Windows.Forms.SaveFileDialog
        savefile.Filter = "CSV Dokument|*.csv"
        savefile.Title = "Uložit dokument"
        savefile.ShowDialog()

        Dim txt As String = ""

        If Not savefile.FileName = "" Then

            txt &= "Datum;"
            txt &= "Cas;"
            txt &= "Det./Mn.;"
            txt &= "Celkem;"
            txt &= "PLU;"
            txt &= "Popis" & vbCrLf

            Dim cel As Double = 0

            For i As Integer = 0 To ListView1.Items.Count - 1
                ' Column 1 is split at its first space: the text before it goes in Datum and the
                ' rest in Cas. Text with no space makes IndexOf return -1, and Substring then
                ' throws.
                txt &= """" & ListView1.Items.Item(i).SubItems(1).Text.Substring(0, ListView1.Items.Item(i).SubItems(1).Text.IndexOf(" ")) & """;" '- datum -'
                txt &= """" & ListView1.Items.Item(i).SubItems(1).Text.Substring(ListView1.Items.Item(i).SubItems(1).Text.IndexOf(" ") + 1) & """;" '- cas -'

                txt &= """" & ListView1.Items.Item(i).SubItems(2).Text & """;" '- detail -'
                txt &= """" & ListView1.Items.Item(i).SubItems(3).Text & """;" 'hmotnost'
                txt &= """" & ListView1.Items.Item(i).SubItems(4).Text & """;" 'plu'
                txt &= """" & ListView1.Items.Item(i).SubItems(5).Text & """" & vbCrLf '   'popis'

                cel += CType(ListView1.Items.Item(i).SubItems(3).Text, Double)
            Next

            txt &= "Celkem;;;"
            ' Three leading separators put the total in the fourth field, under "Celkem".
            txt &= """" & cel.ToString("N").PadLeft(8) & """;""""" & vbCrLf

            ' StreamWriter with only a path writes UTF-8 and overwrites any existing file.
            Dim fsStream As New System.IO.StreamWriter(savefile.FileName)
            fsStream.Write(txt)
            fsStream.Close()

        End If
    End Sub


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim pr As New prehled
        pr.ShowDialog()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fnPath As System.Windows.Forms.FileDialog = New System.Windows.Forms.OpenFileDialog()
        fnPath.Title = "Vyberte soubor pro import"
        fnPath.Filter = "Excel CSV|*.csv"

        If fnPath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fnPath.FileName <> "" Then
                Dim frm As New importCSV(fnPath.FileName)
                frm.ShowDialog()
                ' Reloads after the import dialog closes so imported rows appear in the list.
                LoadData()
            End If
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fnPath As System.Windows.Forms.FileDialog = New System.Windows.Forms.OpenFileDialog()
        fnPath.Title = "Vyberte soubor pro import"
        fnPath.Filter = "SQLite3|*.db"

        If fnPath.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fnPath.FileName <> "" Then
                Dim frm As New importDB(fnPath.FileName)
                frm.ShowDialog()
                ' Reloads after the import dialog closes, as the CSV import does.
                LoadData()
            End If
        End If
    End Sub
End Class
