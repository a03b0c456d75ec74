<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class importDB
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.dt = New System.Windows.Forms.ColumnHeader
        Me.vhdata = New System.Windows.Forms.ColumnHeader
        Me.sum = New System.Windows.Forms.ColumnHeader
        Me.aPLU = New System.Windows.Forms.ColumnHeader
        Me.aPopis = New System.Windows.Forms.ColumnHeader
        Me.Button1 = New tools.Button
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.dt, Me.vhdata, Me.sum, Me.aPLU, Me.aPopis})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.Location = New System.Drawing.Point(12, 12)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(760, 380)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = "ID"
        '
        'dt
        '
        Me.dt.Text = "Datum a čas"
        Me.dt.Width = 180
        '
        'vhdata
        '
        Me.vhdata.Text = "Detail/Mn."
        Me.vhdata.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.vhdata.Width = 100
        '
        'sum
        '
        Me.sum.Text = "Hmotnost"
        Me.sum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.sum.Width = 100
        '
        'aPLU
        '
        Me.aPLU.Text = "PLU"
        Me.aPLU.Width = 100
        '
        'aPopis
        '
        Me.aPopis.Text = "Popis"
        Me.aPopis.Width = 200
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(660, 406)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 40)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Importovat"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'importDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 458)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "importDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import DB"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader
    Friend WithEvents dt As System.Windows.Forms.ColumnHeader
    Friend WithEvents vhdata As System.Windows.Forms.ColumnHeader
    Friend WithEvents sum As System.Windows.Forms.ColumnHeader
    Friend WithEvents aPLU As System.Windows.Forms.ColumnHeader
    Friend WithEvents aPopis As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As tools.Button
End Class
