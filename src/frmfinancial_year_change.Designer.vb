<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfinancial_year_change
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmfinancial_year_change))
        Me.step1 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.step1cancel = New System.Windows.Forms.Button
        Me.step1next = New System.Windows.Forms.Button
        Me.lblto = New System.Windows.Forms.Label
        Me.lblfrom = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.step2 = New System.Windows.Forms.GroupBox
        Me.btnbrowse = New System.Windows.Forms.Button
        Me.txtfilename = New System.Windows.Forms.TextBox
        Me.step2cancel = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.step2back = New System.Windows.Forms.Button
        Me.step2next = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.step3 = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.step3cancel = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.step3back = New System.Windows.Forms.Button
        Me.btnfinish = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblstatus = New System.Windows.Forms.Label
        Me.step1.SuspendLayout()
        Me.step2.SuspendLayout()
        Me.step3.SuspendLayout()
        Me.SuspendLayout()
        '
        'step1
        '
        Me.step1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button4, Me.Label4, Me.step1cancel, Me.step1next, Me.lblto, Me.lblfrom, Me.Label3, Me.Label2, Me.Label1})
        Me.step1.Location = New System.Drawing.Point(8, 2)
        Me.step1.Name = "step1"
        Me.step1.Size = New System.Drawing.Size(264, 168)
        Me.step1.TabIndex = 0
        Me.step1.TabStop = False
        Me.step1.Text = "Step1"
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
        Me.step1next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step1next.Location = New System.Drawing.Point(192, 136)
        Me.step1next.Name = "step1next"
        Me.step1next.Size = New System.Drawing.Size(56, 24)
        Me.step1next.TabIndex = 5
        Me.step1next.Text = "&Next"
        '
        'lblto
        '
        Me.lblto.BackColor = System.Drawing.Color.White
        Me.lblto.ForeColor = System.Drawing.Color.Black
        Me.lblto.Location = New System.Drawing.Point(96, 89)
        Me.lblto.Name = "lblto"
        Me.lblto.Size = New System.Drawing.Size(128, 24)
        Me.lblto.TabIndex = 4
        '
        'lblfrom
        '
        Me.lblfrom.BackColor = System.Drawing.Color.White
        Me.lblfrom.ForeColor = System.Drawing.Color.Black
        Me.lblfrom.Location = New System.Drawing.Point(96, 56)
        Me.lblfrom.Name = "lblfrom"
        Me.lblfrom.Size = New System.Drawing.Size(128, 24)
        Me.lblfrom.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "To :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Period from :"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "New Financial Year Period."
        '
        'step2
        '
        Me.step2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnbrowse, Me.txtfilename, Me.step2cancel, Me.Label5, Me.step2back, Me.step2next, Me.Label9, Me.Label10})
        Me.step2.Location = New System.Drawing.Point(8, 160)
        Me.step2.Name = "step2"
        Me.step2.Size = New System.Drawing.Size(264, 168)
        Me.step2.TabIndex = 1
        Me.step2.TabStop = False
        Me.step2.Text = "Step2"
        Me.step2.Visible = False
        '
        'btnbrowse
        '
        Me.btnbrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbrowse.Location = New System.Drawing.Point(192, 96)
        Me.btnbrowse.Name = "btnbrowse"
        Me.btnbrowse.Size = New System.Drawing.Size(56, 24)
        Me.btnbrowse.TabIndex = 10
        Me.btnbrowse.Text = "Browse"
        '
        'txtfilename
        '
        Me.txtfilename.Location = New System.Drawing.Point(75, 52)
        Me.txtfilename.Multiline = True
        Me.txtfilename.Name = "txtfilename"
        Me.txtfilename.Size = New System.Drawing.Size(173, 36)
        Me.txtfilename.TabIndex = 9
        Me.txtfilename.Text = ""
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
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(8, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(248, 3)
        Me.Label5.TabIndex = 7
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
        'step2next
        '
        Me.step2next.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step2next.Location = New System.Drawing.Point(192, 136)
        Me.step2next.Name = "step2next"
        Me.step2next.Size = New System.Drawing.Size(56, 24)
        Me.step2next.TabIndex = 5
        Me.step2next.Text = "&Next"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "File Name."
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(16, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(232, 24)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "New Financial Year CAP File."
        '
        'step3
        '
        Me.step3.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblstatus, Me.ProgressBar1, Me.step3cancel, Me.Label6, Me.step3back, Me.btnfinish, Me.Label8})
        Me.step3.Location = New System.Drawing.Point(272, 32)
        Me.step3.Name = "step3"
        Me.step3.Size = New System.Drawing.Size(264, 168)
        Me.step3.TabIndex = 2
        Me.step3.TabStop = False
        Me.step3.Text = "Step3"
        Me.step3.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 96)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(247, 16)
        Me.ProgressBar1.TabIndex = 9
        Me.ProgressBar1.Value = 1
        '
        'step3cancel
        '
        Me.step3cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step3cancel.Location = New System.Drawing.Point(64, 136)
        Me.step3cancel.Name = "step3cancel"
        Me.step3cancel.Size = New System.Drawing.Size(56, 24)
        Me.step3cancel.TabIndex = 8
        Me.step3cancel.Text = "&Cancel"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(8, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 3)
        Me.Label6.TabIndex = 7
        '
        'step3back
        '
        Me.step3back.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.step3back.Location = New System.Drawing.Point(128, 136)
        Me.step3back.Name = "step3back"
        Me.step3back.Size = New System.Drawing.Size(56, 24)
        Me.step3back.TabIndex = 6
        Me.step3back.Text = "&Back"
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
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(16, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(232, 32)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Press Finish to create New financial year with Given Details."
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.Red
        Me.lblstatus.Location = New System.Drawing.Point(40, 72)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(200, 16)
        Me.lblstatus.TabIndex = 10
        Me.lblstatus.Text = "Wait Creating New Financial Year"
        Me.lblstatus.Visible = False
        '
        'frmfinancial_year_change
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(546, 264)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.step3, Me.step2, Me.step1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfinancial_year_change"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Financial year/Period change"
        Me.step1.ResumeLayout(False)
        Me.step2.ResumeLayout(False)
        Me.step3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents step2cancel As System.Windows.Forms.Button
    Friend WithEvents step2next As System.Windows.Forms.Button
    Friend WithEvents btnbrowse As System.Windows.Forms.Button
    Friend WithEvents step3cancel As System.Windows.Forms.Button
    Friend WithEvents step3back As System.Windows.Forms.Button
    Friend WithEvents step2back As System.Windows.Forms.Button
    Friend WithEvents btnfinish As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents txtfilename As System.Windows.Forms.TextBox
    Friend WithEvents step2 As System.Windows.Forms.GroupBox
    Friend WithEvents step3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents step1 As System.Windows.Forms.GroupBox
    Friend WithEvents step1cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents step1next As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblto As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblfrom As System.Windows.Forms.Label
End Class
