<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem_unit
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
        Me.lblType = New System.Windows.Forms.Label
        Me.editType = New System.Windows.Forms.TextBox
        Me.lbldecimal = New System.Windows.Forms.Label
        Me.editdecimal = New System.Windows.Forms.TextBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.lstview = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(16, 8)
        Me.lblType.Name = "lblType"
        Me.lblType.TabIndex = 1
        Me.lblType.Text = "&Unit"
        '
        'editType
        '
        Me.editType.Location = New System.Drawing.Point(120, 9)
        Me.editType.MaxLength = 10
        Me.editType.Name = "editType"
        Me.editType.Size = New System.Drawing.Size(120, 20)
        Me.editType.TabIndex = 2
        Me.editType.Text = ""
        '
        'lbldecimal
        '
        Me.lbldecimal.Location = New System.Drawing.Point(16, 40)
        Me.lbldecimal.Name = "lbldecimal"
        Me.lbldecimal.TabIndex = 3
        Me.lbldecimal.Text = "Decimal Places"
        '
        'editdecimal
        '
        Me.editdecimal.Location = New System.Drawing.Point(120, 41)
        Me.editdecimal.MaxLength = 1
        Me.editdecimal.Name = "editdecimal"
        Me.editdecimal.Size = New System.Drawing.Size(120, 20)
        Me.editdecimal.TabIndex = 4
        Me.editdecimal.Text = ""
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 80)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "&New"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(88, 80)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "&Delete"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(168, 80)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.TabIndex = 13
        Me.btnsave.Text = "&Save"
        '
        'lstview
        '
        Me.lstview.Location = New System.Drawing.Point(256, 8)
        Me.lstview.Name = "lstview"
        Me.lstview.Size = New System.Drawing.Size(112, 95)
        Me.lstview.TabIndex = 14
        '
        'frmItem_unit
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(378, 112)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstview, Me.btnsave, Me.lblType, Me.editType, Me.lbldecimal, Me.editdecimal, Me.btnAdd, Me.btnDelete})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItem_unit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unit Details"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents editdecimal As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lstview As System.Windows.Forms.ListBox
    Friend WithEvents lbldecimal As System.Windows.Forms.Label
    Friend WithEvents editType As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
End Class
