Namespace tools
    ''' <summary>
    ''' The program's button control, used by every form and control.
    ''' </summary>
    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class
End Namespace
