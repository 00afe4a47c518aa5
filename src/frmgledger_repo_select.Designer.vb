Option Strict Off
Option Explicit On 
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmgledger_repo_select
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
        Me.btnok = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnclearall = New System.Windows.Forms.Button
        Me.btnselectall = New System.Windows.Forms.Button
        Me.lstgroup = New System.Windows.Forms.CheckedListBox
        Me.lstheads = New System.Windows.Forms.CheckedListBox
        Me.SuspendLayout()
        '
        'btnok
        '
        Me.btnok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnok.Location = New System.Drawing.Point(275, 288)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(88, 24)
        Me.btnok.TabIndex = 35
        Me.btnok.Text = "&Ok"
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btncancel.Location = New System.Drawing.Point(275, 328)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(88, 24)
        Me.btncancel.TabIndex = 36
        Me.btncancel.Text = "&Cancel"
        '
        'btnclearall
        '
        Me.btnclearall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnclearall.Location = New System.Drawing.Point(275, 72)
        Me.btnclearall.Name = "btnclearall"
        Me.btnclearall.Size = New System.Drawing.Size(88, 24)
        Me.btnclearall.TabIndex = 38
        Me.btnclearall.Text = "&Clear All"
        '
        'btnselectall
        '
        Me.btnselectall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnselectall.Location = New System.Drawing.Point(275, 32)
        Me.btnselectall.Name = "btnselectall"
        Me.btnselectall.Size = New System.Drawing.Size(88, 24)
        Me.btnselectall.TabIndex = 37
        Me.btnselectall.Text = "&Select All"
        '
        'lstgroup
        '
        Me.lstgroup.IntegralHeight = False
        Me.lstgroup.Location = New System.Drawing.Point(8, 6)
        Me.lstgroup.Name = "lstgroup"
        Me.lstgroup.Size = New System.Drawing.Size(256, 349)
        Me.lstgroup.Sorted = True
        Me.lstgroup.TabIndex = 40
        '
        'lstheads
        '
        Me.lstheads.Location = New System.Drawing.Point(8, 6)
        Me.lstheads.Name = "lstheads"
        Me.lstheads.Size = New System.Drawing.Size(256, 349)
        Me.lstheads.Sorted = True
        Me.lstheads.TabIndex = 41
        '
        'frmgledger_repo_select
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(370, 360)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstheads, Me.btnclearall, Me.btnselectall, Me.btncancel, Me.btnok, Me.lstgroup})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmgledger_repo_select"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnselectall As System.Windows.Forms.Button
    Friend WithEvents btnclearall As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents lstheads As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents lstgroup As System.Windows.Forms.CheckedListBox
End Class
