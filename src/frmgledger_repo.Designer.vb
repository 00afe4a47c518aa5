Partial Class frmgledger_repo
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

    Friend WithEvents txtbnreflected_credit As System.Windows.Forms.TextBox
    Friend WithEvents txtbnreflected_debit As System.Windows.Forms.TextBox
    Friend WithEvents btnreconcile_save As System.Windows.Forms.Button
    Friend WithEvents DataGridrec As System.Windows.Forms.DataGrid
    Friend WithEvents pnlreconcile As System.Windows.Forms.Panel
    Friend WithEvents txtcompanybalance As System.Windows.Forms.TextBox
    Friend WithEvents txtbankbalance As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents btnsetalldate As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents btnbankreconcile As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents chkindledger As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dte As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbselect As System.Windows.Forms.ComboBox
    Friend WithEvents dtb As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnpreview As System.Windows.Forms.Button
    Friend WithEvents lstView As System.Windows.Forms.ListView
    Friend WithEvents Menuextract As System.Windows.Forms.MenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkledgerselect As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkgroupselect As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnledger As System.Windows.Forms.Button
    Friend WithEvents chkob As System.Windows.Forms.CheckBox
    Friend WithEvents btngroup As System.Windows.Forms.Button
    Friend WithEvents lstViewind As System.Windows.Forms.ListView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dte = New System.Windows.Forms.DateTimePicker()
        Me.dtb = New System.Windows.Forms.DateTimePicker()
        Me.chkob = New System.Windows.Forms.CheckBox()
        Me.btnpreview = New System.Windows.Forms.Button()
        Me.btnreconcile_save = New System.Windows.Forms.Button()
        Me.btnsetalldate = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.Menufile = New System.Windows.Forms.MenuItem()
        Me.Menupreview = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.Menuextract = New System.Windows.Forms.MenuItem()
        Me.Paneldetails = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnbankreconcile = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkindledger = New System.Windows.Forms.CheckBox()
        Me.cmbselect = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btngroup = New System.Windows.Forms.Button()
        Me.chkgroupselect = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnledger = New System.Windows.Forms.Button()
        Me.chkledgerselect = New System.Windows.Forms.CheckBox()
        Me.lblstyle = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbltoday = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltophead = New System.Windows.Forms.Label()
        Me.lstView = New System.Windows.Forms.ListView()
        Me.lstViewind = New System.Windows.Forms.ListView()
        Me.pnlreconcile = New System.Windows.Forms.Panel()
        Me.txtbnreflected_credit = New System.Windows.Forms.TextBox()
        Me.txtbankbalance = New System.Windows.Forms.TextBox()
        Me.txtbnreflected_debit = New System.Windows.Forms.TextBox()
        Me.txtcompanybalance = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DataGridrec = New System.Windows.Forms.DataGrid()
        Me.Paneldetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlreconcile.SuspendLayout()
        CType(Me.DataGridrec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dte
        '
        Me.dte.CustomFormat = ""
        Me.dte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dte.Location = New System.Drawing.Point(36, 96)
        Me.dte.Name = "dte"
        Me.dte.Size = New System.Drawing.Size(96, 20)
        Me.dte.TabIndex = 32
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
        Me.dtb.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.dtb, "Opening Date")
        Me.dtb.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'chkob
        '
        Me.chkob.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkob.Location = New System.Drawing.Point(8, 384)
        Me.chkob.Name = "chkob"
        Me.chkob.Size = New System.Drawing.Size(120, 32)
        Me.chkob.TabIndex = 35
        Me.chkob.Text = "Include &Zero Balance Ledger"
        Me.ToolTip1.SetToolTip(Me.chkob, "Include Zero Balance Ledger in Report")
        '
        'btnpreview
        '
        Me.btnpreview.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnpreview.Location = New System.Drawing.Point(4, 424)
        Me.btnpreview.Name = "btnpreview"
        Me.btnpreview.Size = New System.Drawing.Size(136, 24)
        Me.btnpreview.TabIndex = 34
        Me.btnpreview.Text = "&Extract"
        Me.ToolTip1.SetToolTip(Me.btnpreview, "Extract the Data")
        '
        'btnreconcile_save
        '
        Me.btnreconcile_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnreconcile_save.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnreconcile_save.Location = New System.Drawing.Point(16, 480)
        Me.btnreconcile_save.Name = "btnreconcile_save"
        Me.btnreconcile_save.Size = New System.Drawing.Size(112, 24)
        Me.btnreconcile_save.TabIndex = 55
        Me.btnreconcile_save.Text = "Save &Reconcil Date"
        Me.ToolTip1.SetToolTip(Me.btnreconcile_save, "Save Reconcil Details")
        '
        'btnsetalldate
        '
        Me.btnsetalldate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnsetalldate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsetalldate.Location = New System.Drawing.Point(16, 448)
        Me.btnsetalldate.Name = "btnsetalldate"
        Me.btnsetalldate.Size = New System.Drawing.Size(112, 24)
        Me.btnsetalldate.TabIndex = 54
        Me.btnsetalldate.Text = "&Set all Dates"
        Me.ToolTip1.SetToolTip(Me.btnsetalldate, "Set all Reconcil Date")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile, Me.MenuItem1})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupreview, Me.MenuItem2})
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
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MergeOrder = 2
        Me.MenuItem2.Text = "-"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.Menuextract})
        Me.MenuItem1.MergeOrder = 1
        Me.MenuItem1.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.MenuItem1.Text = "Edit"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "-"
        '
        'Menuextract
        '
        Me.Menuextract.Index = 1
        Me.Menuextract.MergeOrder = 8
        Me.Menuextract.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.Menuextract.Text = "Extract"
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.btnbankreconcile, Me.Label5, Me.chkindledger, Me.cmbselect, Me.Label4, Me.btngroup, Me.chkgroupselect, Me.Label3, Me.btnledger, Me.chkledgerselect, Me.lblstyle, Me.GroupBox1, Me.dte, Me.Label2, Me.dtb, Me.Label1, Me.btnpreview, Me.chkob})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 520)
        Me.Paneldetails.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(4, 328)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 3)
        Me.Label6.TabIndex = 49
        '
        'btnbankreconcile
        '
        Me.btnbankreconcile.Enabled = False
        Me.btnbankreconcile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbankreconcile.Location = New System.Drawing.Point(5, 344)
        Me.btnbankreconcile.Name = "btnbankreconcile"
        Me.btnbankreconcile.Size = New System.Drawing.Size(136, 24)
        Me.btnbankreconcile.TabIndex = 48
        Me.btnbankreconcile.Text = "Bank Reconcile"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(4, 252)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 3)
        Me.Label5.TabIndex = 47
        '
        'chkindledger
        '
        Me.chkindledger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkindledger.Location = New System.Drawing.Point(8, 260)
        Me.chkindledger.Name = "chkindledger"
        Me.chkindledger.Size = New System.Drawing.Size(112, 28)
        Me.chkindledger.TabIndex = 45
        Me.chkindledger.Text = "Filter by Indivisual Ledger"
        '
        'cmbselect
        '
        Me.cmbselect.Enabled = False
        Me.cmbselect.Location = New System.Drawing.Point(4, 296)
        Me.cmbselect.Name = "cmbselect"
        Me.cmbselect.Size = New System.Drawing.Size(136, 21)
        Me.cmbselect.Sorted = True
        Me.cmbselect.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(4, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 3)
        Me.Label4.TabIndex = 43
        '
        'btngroup
        '
        Me.btngroup.Enabled = False
        Me.btngroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btngroup.Location = New System.Drawing.Point(5, 221)
        Me.btngroup.Name = "btngroup"
        Me.btngroup.Size = New System.Drawing.Size(136, 24)
        Me.btngroup.TabIndex = 42
        Me.btngroup.Text = "Select Group"
        '
        'chkgroupselect
        '
        Me.chkgroupselect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkgroupselect.Location = New System.Drawing.Point(8, 200)
        Me.chkgroupselect.Name = "chkgroupselect"
        Me.chkgroupselect.Size = New System.Drawing.Size(112, 16)
        Me.chkgroupselect.TabIndex = 41
        Me.chkgroupselect.Text = "Filter by Group"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(4, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 3)
        Me.Label3.TabIndex = 40
        '
        'btnledger
        '
        Me.btnledger.Enabled = False
        Me.btnledger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnledger.Location = New System.Drawing.Point(5, 160)
        Me.btnledger.Name = "btnledger"
        Me.btnledger.Size = New System.Drawing.Size(136, 24)
        Me.btnledger.TabIndex = 39
        Me.btnledger.Text = "Select Ledgers"
        '
        'chkledgerselect
        '
        Me.chkledgerselect.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkledgerselect.Location = New System.Drawing.Point(8, 136)
        Me.chkledgerselect.Name = "chkledgerselect"
        Me.chkledgerselect.Size = New System.Drawing.Size(112, 16)
        Me.chkledgerselect.TabIndex = 38
        Me.chkledgerselect.Text = "Filter by Ledger"
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 376)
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
        Me.Label2.Location = New System.Drawing.Point(12, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "&Date"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(806, 16)
        Me.lbltophead.TabIndex = 33
        Me.lbltophead.Text = "General Ledger."
        '
        'lstView
        '
        Me.lstView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstView.FullRowSelect = True
        Me.lstView.GridLines = True
        Me.lstView.Location = New System.Drawing.Point(152, 16)
        Me.lstView.MultiSelect = False
        Me.lstView.Name = "lstView"
        Me.lstView.Size = New System.Drawing.Size(748, 584)
        Me.lstView.TabIndex = 34
        Me.lstView.View = System.Windows.Forms.View.Details
        '
        'lstViewind
        '
        Me.lstViewind.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstViewind.FullRowSelect = True
        Me.lstViewind.GridLines = True
        Me.lstViewind.Location = New System.Drawing.Point(152, 16)
        Me.lstViewind.MultiSelect = False
        Me.lstViewind.Name = "lstViewind"
        Me.lstViewind.Size = New System.Drawing.Size(652, 520)
        Me.lstViewind.TabIndex = 35
        Me.lstViewind.View = System.Windows.Forms.View.Details
        '
        'pnlreconcile
        '
        Me.pnlreconcile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlreconcile.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtbnreflected_credit, Me.btnreconcile_save, Me.btnsetalldate, Me.txtbankbalance, Me.txtbnreflected_debit, Me.txtcompanybalance, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.DataGridrec})
        Me.pnlreconcile.Location = New System.Drawing.Point(152, 16)
        Me.pnlreconcile.Name = "pnlreconcile"
        Me.pnlreconcile.Size = New System.Drawing.Size(652, 520)
        Me.pnlreconcile.TabIndex = 36
        Me.pnlreconcile.Visible = False
        '
        'txtbnreflected_credit
        '
        Me.txtbnreflected_credit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbnreflected_credit.BackColor = System.Drawing.Color.White
        Me.txtbnreflected_credit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbnreflected_credit.Location = New System.Drawing.Point(528, 464)
        Me.txtbnreflected_credit.Name = "txtbnreflected_credit"
        Me.txtbnreflected_credit.ReadOnly = True
        Me.txtbnreflected_credit.Size = New System.Drawing.Size(112, 20)
        Me.txtbnreflected_credit.TabIndex = 56
        Me.txtbnreflected_credit.Text = ""
        '
        'txtbankbalance
        '
        Me.txtbankbalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbankbalance.BackColor = System.Drawing.Color.White
        Me.txtbankbalance.Location = New System.Drawing.Point(416, 496)
        Me.txtbankbalance.Name = "txtbankbalance"
        Me.txtbankbalance.ReadOnly = True
        Me.txtbankbalance.Size = New System.Drawing.Size(224, 20)
        Me.txtbankbalance.TabIndex = 53
        Me.txtbankbalance.Text = ""
        '
        'txtbnreflected_debit
        '
        Me.txtbnreflected_debit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbnreflected_debit.BackColor = System.Drawing.Color.White
        Me.txtbnreflected_debit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtbnreflected_debit.Location = New System.Drawing.Point(416, 464)
        Me.txtbnreflected_debit.Name = "txtbnreflected_debit"
        Me.txtbnreflected_debit.ReadOnly = True
        Me.txtbnreflected_debit.Size = New System.Drawing.Size(112, 20)
        Me.txtbnreflected_debit.TabIndex = 52
        Me.txtbnreflected_debit.Text = ""
        '
        'txtcompanybalance
        '
        Me.txtcompanybalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcompanybalance.BackColor = System.Drawing.Color.White
        Me.txtcompanybalance.Location = New System.Drawing.Point(416, 440)
        Me.txtcompanybalance.Name = "txtcompanybalance"
        Me.txtcompanybalance.ReadOnly = True
        Me.txtcompanybalance.Size = New System.Drawing.Size(224, 20)
        Me.txtcompanybalance.TabIndex = 51
        Me.txtcompanybalance.Text = ""
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Black
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Location = New System.Drawing.Point(216, 489)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(424, 3)
        Me.Label7.TabIndex = 50
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(216, 496)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 16)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Balance As per Bank :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(248, 464)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 16)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Amount Not Reflected in Bank :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(248, 440)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 16)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Balance as per company Books :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridrec
        '
        Me.DataGridrec.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridrec.DataMember = ""
        Me.DataGridrec.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridrec.Name = "DataGridrec"
        Me.DataGridrec.Size = New System.Drawing.Size(656, 432)
        Me.DataGridrec.TabIndex = 35
        '
        'frmgledger_repo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(806, 538)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Paneldetails, Me.pnlreconcile, Me.lstView, Me.lstViewind})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmgledger_repo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Paneldetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlreconcile.ResumeLayout(False)
        CType(Me.DataGridrec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
