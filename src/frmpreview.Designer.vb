<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents C1preview As C1.Win.C1PrintPreview.C1PrintPreview
    Friend C1Report As C1.Win.C1Report.C1Report
    Friend C1PrintDoc As C1.C1PrintDocument.C1PrintDocument

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.C1preview = New C1.Win.C1PrintPreview.C1PrintPreview()
        Me.C1Report = New C1.Win.C1Report.C1Report()
        Me.C1PrintDoc = New C1.C1PrintDocument.C1PrintDocument()
        Me.SuspendLayout()
        '
        'C1preview
        '
        Me.C1preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1preview.Location = New System.Drawing.Point(0, 0)
        Me.C1preview.Name = "C1preview"
        Me.C1preview.Size = New System.Drawing.Size(792, 566)
        Me.C1preview.TabIndex = 0
        '
        'frmpreview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.C1preview)
        Me.Name = "frmpreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Preview"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
