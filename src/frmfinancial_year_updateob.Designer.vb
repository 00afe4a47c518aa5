<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfinancial_year_updateob
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblstep2 As System.Windows.Forms.Label
    Friend WithEvents step1next As System.Windows.Forms.Button
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents step1cancel As System.Windows.Forms.Button
    Friend WithEvents step1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblstep1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents step2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents step2back As System.Windows.Forms.Button
    Friend WithEvents step2cancel As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnbrowse As System.Windows.Forms.Button
    Friend WithEvents btnfinish As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmfinancial_year_updateob))
        Me.step1 = New System.Windows.Forms.GroupBox
        Me.btnbrowse = New System.Windows.Forms.Button
        Me.txtfilename = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblstep1 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.step1cancel = New System.Windows.Forms.Button
        Me.step1next = New System.Windows.Forms.Button
        Me.step2 = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.step2cancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.step2back = New System.Windows.Forms.Button
        Me.btnfinish = New System.Windows.Forms.Button
        Me.lblstep2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblstatus = New System.Windows.Forms.Label
        Me.step1.SuspendLayout()
        Me.step2.SuspendLayout()
        Me.SuspendLayout()
        '
        'step1
        '
        Me.step1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnbrowse, Me.txtfilename, Me.Label9, Me.lblstep1, Me.Button4, Me.Label4, Me.step1cancel, Me.step1next})
        Me.step1.Location = New System.Drawing.Point(8, 2)
        Me.step1.Name = "step1"
        Me.step1.Size = New System.Drawing.Size(264, 168)
        Me.step1.TabIndex = 0
        Me.step1.TabStop = False
        Me.step1.Text = "Step1"
        '
        'btnbrowse
        '
        Me.btnbrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbrowse.Location = New System.Drawing.Point(192, 94)
        Me.btnbrowse.Name = "btnbrowse"
        Me.btnbrowse.Size = New System.Drawing.Size(56, 24)
        Me.btnbrowse.TabIndex = 13
        Me.btnbrowse.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnbrowse, "Select the Previous year file")
        '
        'txtfilename
        '
        Me.txtfilename.BackColor = System.Drawing.Color.White
        Me.txtfilename.Location = New System.Drawing.Point(75, 50)
        Me.txtfilename.Multiline = True
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.ReadOnly = True
        Me.txtfilename.Size = New System.Drawing.Size(173, 36)
        Me.txtfilename.TabIndex = 12
        Me.txtfilename.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "File Name."
        '
        'lblstep1
        '
        Me.lblstep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstep1.ForeColor = System.Drawing.Color.Blue
        Me.lblstep1.Location = New System.Drawing.Point(16, 16)
        Me.lblstep1.Name = "lblstep1"
        Me.lblstep1.Size = New System.Drawing.Size(232, 24)
        Me.lblstep1.TabIndex = 9
        Me.lblstep1.Text = "Select Previous Financial Year CAP File."
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button4.Location = New System.Drawing.Point(128, 136)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(56, 24)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Back"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(8, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 3)
        Me.Label4.TabIndex = 7
        '
        'step1cancel
        '
        Me.step1cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step1cancel.Location = New System.Drawing.Point(64, 136)
        Me.step1cancel.Name = "step1cancel"
        Me.step1cancel.Size = New System.Drawing.Size(56, 24)
        Me.step1cancel.TabIndex = 6
        Me.step1cancel.Text = "&Cancel"
        '
        'step1next
        '
        Me.step1next.Enabled = False
        Me.step1next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step1next.Location = New System.Drawing.Point(192, 136)
        Me.step1next.Name = "step1next"
        Me.step1next.Size = New System.Drawing.Size(56, 24)
        Me.step1next.TabIndex = 5
        Me.step1next.Text = "&Next"
        '
        'step2
        '
        Me.step2.Controls.AddRange(New System.Windows.Forms.Control() {Me.ProgressBar1, Me.step2cancel, Me.Label6, Me.step2back, Me.btnfinish, Me.lblstep2, Me.lblstatus})
        Me.step2.Location = New System.Drawing.Point(288, 0)
        Me.step2.Name = "step2"
        Me.step2.Size = New System.Drawing.Size(264, 168)
        Me.step2.TabIndex = 2
        Me.step2.TabStop = False
        Me.step2.Text = "Step2"
        Me.step2.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(7, 104)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(247, 16)
        Me.ProgressBar1.TabIndex = 9
        Me.ProgressBar1.Value = 1
        '
        'step2cancel
        '
        Me.step2cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step2cancel.Location = New System.Drawing.Point(64, 136)
        Me.step2cancel.Name = "step2cancel"
        Me.step2cancel.Size = New System.Drawing.Size(56, 24)
        Me.step2cancel.TabIndex = 8
        Me.step2cancel.Text = "&Cancel"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(8, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 3)
        Me.Label6.TabIndex = 7
        '
        'step2back
        '
        Me.step2back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step2back.Location = New System.Drawing.Point(128, 136)
        Me.step2back.Name = "step2back"
        Me.step2back.Size = New System.Drawing.Size(56, 24)
        Me.step2back.TabIndex = 6
        Me.step2back.Text = "&Back"
        '
        'btnfinish
        '
        Me.btnfinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnfinish.Location = New System.Drawing.Point(192, 136)
        Me.btnfinish.Name = "btnfinish"
        Me.btnfinish.Size = New System.Drawing.Size(56, 24)
        Me.btnfinish.TabIndex = 5
        Me.btnfinish.Text = "&Finish"
        '
        'lblstep2
        '
        Me.lblstep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstep2.ForeColor = System.Drawing.Color.Blue
        Me.lblstep2.Location = New System.Drawing.Point(16, 24)
        Me.lblstep2.Name = "lblstep2"
        Me.lblstep2.Size = New System.Drawing.Size(232, 64)
        Me.lblstep2.TabIndex = 0
        Me.lblstep2.Text = "Press Finish to update the ob"
        '
        'ToolTip1
        '
        '
        'lblstatus
        '
        Me.lblstatus.AutoSize = True
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.Red
        Me.lblstatus.Location = New System.Drawing.Point(21, 90)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(218, 14)
        Me.lblstatus.TabIndex = 12
        Me.lblstatus.Text = "Wait Updating Financial Year Balance"
        Me.lblstatus.Visible = False
        '
        'frmfinancial_year_updateob
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 208)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.step1, Me.step2})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfinancial_year_updateob"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Financial year OB Update"
        Me.step1.ResumeLayout(False)
        Me.step2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
