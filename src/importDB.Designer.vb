<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class importDB
    Inherits AlneBex.importCSV

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'importDB
        '
        Me.Name = "importDB"
        Me.Text = "Import DB"
        Me.ResumeLayout(False)

    End Sub
End Class
