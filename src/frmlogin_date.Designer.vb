<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlogin_date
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmlogin_date))
        Me.login_dt = New System.Windows.Forms.DateTimePicker
        Me.SuspendLayout()
        '
        'login_dt
        '
        Me.login_dt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.login_dt.Location = New System.Drawing.Point(15, 16)
        Me.login_dt.Name = "login_dt"
        Me.login_dt.Size = New System.Drawing.Size(96, 20)
        Me.login_dt.TabIndex = 0
        '
        'frmlogin_date
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(126, 52)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.login_dt})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmlogin_date"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login Date"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents login_dt As System.Windows.Forms.DateTimePicker
End Class
