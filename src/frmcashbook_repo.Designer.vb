Partial Class frmcashbook_repo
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents dstask As Accounting.taskschema
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents opgdaybook As System.Windows.Forms.RadioButton
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents opgcashbook As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lstView As System.Windows.Forms.ListView
    Friend WithEvents Panellist As System.Windows.Forms.Panel
    Friend WithEvents dte As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnpreview As System.Windows.Forms.Button
    Friend WithEvents dtb As System.Windows.Forms.DateTimePicker
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dte = New System.Windows.Forms.DateTimePicker
        Me.dtb = New System.Windows.Forms.DateTimePicker
        Me.btnpreview = New System.Windows.Forms.Button
        Me.opgcashbook = New System.Windows.Forms.RadioButton
        Me.opgdaybook = New System.Windows.Forms.RadioButton
        Me.dstask = New Accounting.taskschema
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Panellist = New System.Windows.Forms.Panel
        Me.lstView = New System.Windows.Forms.ListView
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbltophead = New System.Windows.Forms.Label
        CType(Me.dstask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panellist.SuspendLayout()
        Me.Paneldetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dte
        '
        Me.dte.CustomFormat = ""
        Me.dte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dte.Location = New System.Drawing.Point(36, 96)
        Me.dte.Name = "dte"
        Me.dte.Size = New System.Drawing.Size(96, 20)
        Me.dte.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.dte, "Ending Date")
        Me.dte.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'dtb
        '
        Me.dtb.CustomFormat = ""
        Me.dtb.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtb.Location = New System.Drawing.Point(36, 72)
        Me.dtb.Name = "dtb"
        Me.dtb.Size = New System.Drawing.Size(96, 20)
        Me.dtb.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.dtb, "Opening Date")
        Me.dtb.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'btnpreview
        '
        Me.btnpreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnpreview.Location = New System.Drawing.Point(4, 224)
        Me.btnpreview.Name = "btnpreview"
        Me.btnpreview.Size = New System.Drawing.Size(136, 24)
        Me.btnpreview.TabIndex = 35
        Me.btnpreview.Text = "&Extract"
        Me.ToolTip1.SetToolTip(Me.btnpreview, "Extract the Data")
        '
        'opgcashbook
        '
        Me.opgcashbook.Appearance = System.Windows.Forms.Appearance.Button
        Me.opgcashbook.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opgcashbook.Location = New System.Drawing.Point(4, 186)
        Me.opgcashbook.Name = "opgcashbook"
        Me.opgcashbook.Size = New System.Drawing.Size(136, 24)
        Me.opgcashbook.TabIndex = 38
        Me.opgcashbook.Text = "&Cash Book"
        Me.opgcashbook.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.opgcashbook, "Print Only Cash Details")
        '
        'opgdaybook
        '
        Me.opgdaybook.Appearance = System.Windows.Forms.Appearance.Button
        Me.opgdaybook.Checked = True
        Me.opgdaybook.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opgdaybook.Location = New System.Drawing.Point(4, 154)
        Me.opgdaybook.Name = "opgdaybook"
        Me.opgdaybook.Size = New System.Drawing.Size(136, 24)
        Me.opgdaybook.TabIndex = 39
        Me.opgdaybook.TabStop = True
        Me.opgdaybook.Text = "&Day Book"
        Me.opgdaybook.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.opgdaybook, "Include Jurnal and Cash Details")
        '
        'dstask
        '
        Me.dstask.DataSetName = "taskschema"
        Me.dstask.Locale = New System.Globalization.CultureInfo("en-US")
        Me.dstask.Namespace = "http://www.tempuri.org/taskschema.xsd"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupreview, Me.MenuItem1})
        Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menufile.Text = "File"
        '
        'Menupreview
        '
        Me.Menupreview.Index = 0
        Me.Menupreview.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menupreview.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.Menupreview.Text = "Print Preview..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'Panellist
        '
        Me.Panellist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panellist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panellist.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstView})
        Me.Panellist.Location = New System.Drawing.Point(152, 16)
        Me.Panellist.Name = "Panellist"
        Me.Panellist.Size = New System.Drawing.Size(520, 445)
        Me.Panellist.TabIndex = 30
        '
        'lstView
        '
        Me.lstView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstView.FullRowSelect = True
        Me.lstView.GridLines = True
        Me.lstView.MultiSelect = False
        Me.lstView.Name = "lstView"
        Me.lstView.Size = New System.Drawing.Size(516, 432)
        Me.lstView.TabIndex = 35
        Me.lstView.View = System.Windows.Forms.View.Details
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.opgcashbook, Me.opgdaybook, Me.lblstyle, Me.GroupBox1, Me.dte, Me.Label2, Me.dtb, Me.Label1, Me.btnpreview})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 432)
        Me.Paneldetails.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(5, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 3)
        Me.Label3.TabIndex = 40
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 216)
        Me.lblstyle.Name = "lblstyle"
        Me.lblstyle.Size = New System.Drawing.Size(136, 3)
        Me.lblstyle.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox1.TabIndex = 36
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
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "&Date"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(674, 16)
        Me.lbltophead.TabIndex = 32
        Me.lbltophead.Text = "Day/Cash Book."
        '
        'frmcashbook_repo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(674, 451)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panellist, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmcashbook_repo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.dstask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panellist.ResumeLayout(False)
        Me.Paneldetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
