''' <summary>
''' Runs the main window on the message loop, with visual styles enabled.
''' </summary>
Public Class hlavni
    <STAThread()> _
    Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New hlavni)
    End Sub
End Class
