<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs the program in a folder of its own: a database made from the shipped schema, and
''' an empty file COM4 that stands in for the scale's port. Each dialog that the program opens is
''' answered in turn by the next of the answers that the test gives, as a user would answer it; a
''' dialog that no answer was given for fails the test.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Protected ReadOnly Dialogs As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly unexpected As New List(Of String)
    Private WithEvents clock As New Timer With {.Interval = 100}
    Private last As Form
    Private main As AlneBex.hlavni

    Sub New()
        IO.Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        IO.File.WriteAllText("COM4", "")
        ' Mono's file dialog opens in the desktop folder once it has been used, and refuses to save
        ' while that folder does not exist.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        AlneBex.database.ConnStr = NewDatabase("AlneBex.mdb")
        clock.Start()
    End Sub

    ''' <summary>Makes a database file in the test's folder from the shipped schema and returns its connection string.</summary>
    Protected Function NewDatabase(ByVal name As String) As String
        Dim file As String = IO.Path.Combine(Folder, name)
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            conn.Open()
            Using comm As New Mono.Data.Sqlite.SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")), conn)
                comm.ExecuteNonQuery()
            End Using
        End Using
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file
    End Function

    ''' <summary>Starts the program's main window and returns its vazeni.</summary>
    Friend Function Start() As AlneBex.vazeni
        main = New AlneBex.hlavni
        main.Show()
        Application.DoEvents()
        Return main.Vazeni1
    End Function

    Protected Sub Answer(ByVal ParamArray given() As Action(Of Form))
        For Each a As Action(Of Form) In given
            answers.Enqueue(a)
        Next
    End Sub

    ''' <summary>Confirms a message, or a file dialog with the file name typed in.</summary>
    Protected Shared Function Confirm(Optional ByVal fileName As String = Nothing) As Action(Of Form)
        Return Sub(f As Form)
                   For Each c As Control In f.Controls
                       If fileName IsNot Nothing AndAlso c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = fileName
                   Next
                   f.AcceptButton.PerformClick()
               End Sub
    End Function

    Private Sub clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles clock.Tick
        Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Not top.Modal OrElse top Is last Then Exit Sub
        last = top
        If answers.Count = 0 Then
            unexpected.Add(top.Text)
            top.Close()
        Else
            Dialogs.Add(top.Text)
            ' Posted, so that a dialog that the answer opens gets its tick too.
            top.BeginInvoke(answers.Dequeue(), top)
        End If
    End Sub

    ''' <summary>Lets the program work until the condition holds, for ten seconds at the most.</summary>
    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Protected Shared Function Rows(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Select(Function(s) s.Text))).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        clock.Stop()
        If main IsNot Nothing Then main.Dispose()
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        IO.Directory.Delete(Folder, True)
        Assert.Empty(unexpected)
    End Sub
End Class
