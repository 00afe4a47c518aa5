Partial Public Class frmprofit_loss_ac
    Inherits System.Windows.Forms.Form
    Friend WithEvents dt As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Menuedit As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnextract As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents lstViewdb As System.Windows.Forms.ListView
    Friend WithEvents lstViewcr As System.Windows.Forms.ListView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents Menurefresh As System.Windows.Forms.MenuItem
    Friend WithEvents Menumnugrouped As System.Windows.Forms.MenuItem
    Friend WithEvents Menucondensed As System.Windows.Forms.MenuItem
    Friend WithEvents chkdetailed As System.Windows.Forms.CheckBox
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents chkgrouped As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstViewcr = New System.Windows.Forms.ListView
        Me.lstViewdb = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkdetailed = New System.Windows.Forms.CheckBox
        Me.chkgrouped = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.dt = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnextract = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbltophead = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Menuedit = New System.Windows.Forms.MenuItem
        Me.Menurefresh = New System.Windows.Forms.MenuItem
        Me.Menumnugrouped = New System.Windows.Forms.MenuItem
        Me.Menucondensed = New System.Windows.Forms.MenuItem
        Me.Paneldetails.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.lstViewcr, Me.lstViewdb, Me.Label2, Me.Label3})
        Me.Paneldetails.Location = New System.Drawing.Point(152, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(499, 350)
        Me.Paneldetails.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(472, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Income"
        '
        'lstViewcr
        '
        Me.lstViewcr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstViewcr.FullRowSelect = True
        Me.lstViewcr.GridLines = True
        Me.lstViewcr.Location = New System.Drawing.Point(184, 16)
        Me.lstViewcr.Name = "lstViewcr"
        Me.lstViewcr.Size = New System.Drawing.Size(312, 320)
        Me.lstViewcr.TabIndex = 20
        Me.lstViewcr.View = System.Windows.Forms.View.Details
        '
        'lstViewdb
        '
        Me.lstViewdb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstViewdb.FullRowSelect = True
        Me.lstViewdb.GridLines = True
        Me.lstViewdb.Location = New System.Drawing.Point(0, 16)
        Me.lstViewdb.Name = "lstViewdb"
        Me.lstViewdb.Size = New System.Drawing.Size(320, 320)
        Me.lstViewdb.TabIndex = 19
        Me.lstViewdb.View = System.Windows.Forms.View.Details
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-264, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 23)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(144, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Expenses"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkdetailed, Me.chkgrouped, Me.Label5, Me.Label6, Me.lblstyle, Me.GroupBox1, Me.dt, Me.Label1, Me.btnextract})
        Me.Panel1.Location = New System.Drawing.Point(1, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(148, 353)
        Me.Panel1.TabIndex = 17
        '
        'chkdetailed
        '
        Me.chkdetailed.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkdetailed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkdetailed.Location = New System.Drawing.Point(1, 224)
        Me.chkdetailed.Name = "chkdetailed"
        Me.chkdetailed.Size = New System.Drawing.Size(141, 24)
        Me.chkdetailed.TabIndex = 50
        Me.chkdetailed.Text = "Condensed  F7"
        Me.chkdetailed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkgrouped
        '
        Me.chkgrouped.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkgrouped.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkgrouped.Location = New System.Drawing.Point(2, 184)
        Me.chkgrouped.Name = "chkgrouped"
        Me.chkgrouped.Size = New System.Drawing.Size(141, 24)
        Me.chkgrouped.TabIndex = 49
        Me.chkgrouped.Text = "Grouped  F6"
        Me.chkgrouped.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(1, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 3)
        Me.Label5.TabIndex = 48
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(2, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 3)
        Me.Label6.TabIndex = 47
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 136)
        Me.lblstyle.Name = "lblstyle"
        Me.lblstyle.Size = New System.Drawing.Size(136, 3)
        Me.lblstyle.TabIndex = 38
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Today"
        '
        'lbltoday
        '
        Me.lbltoday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltoday.Location = New System.Drawing.Point(3, 16)
        Me.lbltoday.Name = "lbltoday"
        Me.lbltoday.Size = New System.Drawing.Size(130, 45)
        Me.lbltoday.TabIndex = 0
        Me.lbltoday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dt
        '
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dt.Location = New System.Drawing.Point(41, 72)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(88, 20)
        Me.dt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Asno"
        '
        'btnextract
        '
        Me.btnextract.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnextract.Location = New System.Drawing.Point(2, 144)
        Me.btnextract.Name = "btnextract"
        Me.btnextract.Size = New System.Drawing.Size(141, 24)
        Me.btnextract.TabIndex = 0
        Me.btnextract.Text = "Extract     F5"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(654, 16)
        Me.lbltophead.TabIndex = 18
        Me.lbltophead.Text = "Profit and Loss Account."
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile, Me.Menuedit})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupreview, Me.MenuItem4})
        Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menufile.Text = "File"
        '
        'Menupreview
        '
        Me.Menupreview.Index = 0
        Me.Menupreview.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.Menupreview.Text = "Print Preview..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'Menuedit
        '
        Me.Menuedit.Index = 1
        Me.Menuedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menurefresh, Me.Menumnugrouped, Me.Menucondensed})
        Me.Menuedit.MergeOrder = 1
        Me.Menuedit.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menuedit.Text = "Edit"
        '
        'Menurefresh
        '
        Me.Menurefresh.Index = 0
        Me.Menurefresh.MergeOrder = 10
        Me.Menurefresh.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.Menurefresh.Text = "Extract"
        '
        'Menumnugrouped
        '
        Me.Menumnugrouped.Index = 1
        Me.Menumnugrouped.MergeOrder = 11
        Me.Menumnugrouped.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.Menumnugrouped.Text = "Grouped"
        '
        'Menucondensed
        '
        Me.Menucondensed.Index = 2
        Me.Menucondensed.MergeOrder = 12
        Me.Menucondensed.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.Menucondensed.Text = "Condensed"
        '
        'frmprofit_loss_ac
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(654, 356)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panel1, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmprofit_loss_ac"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Paneldetails.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
