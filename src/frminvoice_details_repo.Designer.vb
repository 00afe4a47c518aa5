Partial Class frminvoice_details_repo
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
        Me.components = New System.ComponentModel.Container()
        Me.Paneldetails = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.flex_item = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flex_party = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.flex_invoice = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbparty = New System.Windows.Forms.ComboBox()
        Me.chkpartywise = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbselect = New System.Windows.Forms.ComboBox()
        Me.dte = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtb = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblstyle = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbltoday = New System.Windows.Forms.Label()
        Me.btnextract = New System.Windows.Forms.Button()
        Me.chkindledger = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtnall = New System.Windows.Forms.RadioButton()
        Me.rbtnpurchase_return = New System.Windows.Forms.RadioButton()
        Me.rbtnsalesbill = New System.Windows.Forms.RadioButton()
        Me.rbtnpurchase = New System.Windows.Forms.RadioButton()
        Me.rbtnsales_return = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.Menufile = New System.Windows.Forms.MenuItem()
        Me.Menupreview = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.Menuedit = New System.Windows.Forms.MenuItem()
        Me.Menurefresh = New System.Windows.Forms.MenuItem()
        Me.Menumnudaily = New System.Windows.Forms.MenuItem()
        Me.lbltophead = New System.Windows.Forms.Label()
        Me.Paneldetails.SuspendLayout()
        CType(Me.flex_item, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flex_party, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flex_invoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.flex_item, Me.flex_party, Me.flex_invoice})
        Me.Paneldetails.Location = New System.Drawing.Point(152, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(499, 465)
        Me.Paneldetails.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-264, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 23)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Label2"
        '
        'flex_item
        '
        Me.flex_item.AllowEditing = False
        Me.flex_item.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flex_item.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flex_item.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flex_item.ColumnInfo = "7,0,0,0,0,85,Columns:0{Width:183;Caption:""Item"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:79;Caption:""Batch No"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:77;Capt" & _
            "ion:""Invoice Type"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:70;Caption:""Invoice No"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:68;Caption:""Invoice Date"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{Wi" & _
            "dth:67;Caption:""Quantity"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "6{Width:68;Caption:""Rate"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flex_item.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flex_item.Location = New System.Drawing.Point(-1, 0)
        Me.flex_item.Name = "flex_item"
        Me.flex_item.Rows.Count = 1
        Me.flex_item.ScrollTips = True
        Me.flex_item.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flex_item.Size = New System.Drawing.Size(496, 456)
        Me.flex_item.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flex_item.TabIndex = 30
        Me.flex_item.Visible = False
        '
        'flex_party
        '
        Me.flex_party.AllowEditing = False
        Me.flex_party.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flex_party.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flex_party.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flex_party.ColumnInfo = "7,0,0,0,0,85,Columns:0{Width:178;Caption:""Item Name"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:79;Caption:""Batch No"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:77;Caption:""Invoi" & _
            "ce No."";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:77;Caption:""Invoice Date"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:67;Caption:""Quantity"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{Width:6" & _
            "8;Caption:""Rate"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "6{Width:74;Caption:""Amount"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flex_party.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flex_party.Name = "flex_party"
        Me.flex_party.Rows.Count = 1
        Me.flex_party.ScrollTips = True
        Me.flex_party.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flex_party.Size = New System.Drawing.Size(496, 456)
        Me.flex_party.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flex_party.TabIndex = 29
        Me.flex_party.Visible = False
        '
        'flex_invoice
        '
        Me.flex_invoice.AllowEditing = False
        Me.flex_invoice.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flex_invoice.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flex_invoice.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flex_invoice.ColumnInfo = "5,0,0,0,0,85,Columns:0{Width:101;Caption:""Date"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:84;Caption:""Invoice No"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:228;Caption:""Pa" & _
            "rty"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:92;Caption:""Net Amount"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:77;Caption:""Invoice Type"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flex_invoice.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flex_invoice.Name = "flex_invoice"
        Me.flex_invoice.Rows.Count = 1
        Me.flex_invoice.ScrollTips = True
        Me.flex_invoice.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flex_invoice.Size = New System.Drawing.Size(496, 456)
        Me.flex_invoice.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9))
        Me.flex_invoice.TabIndex = 31
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbparty, Me.chkpartywise, Me.Label10, Me.cmbselect, Me.dte, Me.Label1, Me.dtb, Me.Label5, Me.Label4, Me.Label3, Me.lblstyle, Me.GroupBox1, Me.btnextract, Me.chkindledger, Me.GroupBox2})
        Me.Panel1.Location = New System.Drawing.Point(1, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(148, 468)
        Me.Panel1.TabIndex = 17
        '
        'cmbparty
        '
        Me.cmbparty.Enabled = False
        Me.cmbparty.Location = New System.Drawing.Point(4, 200)
        Me.cmbparty.Name = "cmbparty"
        Me.cmbparty.Size = New System.Drawing.Size(136, 21)
        Me.cmbparty.Sorted = True
        Me.cmbparty.TabIndex = 56
        '
        'chkpartywise
        '
        Me.chkpartywise.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkpartywise.Location = New System.Drawing.Point(7, 176)
        Me.chkpartywise.Name = "chkpartywise"
        Me.chkpartywise.Size = New System.Drawing.Size(128, 16)
        Me.chkpartywise.TabIndex = 57
        Me.chkpartywise.Text = "Filter by Party"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(4, 304)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 3)
        Me.Label10.TabIndex = 53
        '
        'cmbselect
        '
        Me.cmbselect.Enabled = False
        Me.cmbselect.Location = New System.Drawing.Point(5, 272)
        Me.cmbselect.Name = "cmbselect"
        Me.cmbselect.Size = New System.Drawing.Size(136, 21)
        Me.cmbselect.Sorted = True
        Me.cmbselect.TabIndex = 51
        '
        'dte
        '
        Me.dte.CustomFormat = ""
        Me.dte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dte.Location = New System.Drawing.Point(40, 96)
        Me.dte.Name = "dte"
        Me.dte.Size = New System.Drawing.Size(96, 20)
        Me.dte.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.dte, "Ending Date")
        Me.dte.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "To"
        '
        'dtb
        '
        Me.dtb.CustomFormat = ""
        Me.dtb.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtb.Location = New System.Drawing.Point(40, 72)
        Me.dtb.Name = "dtb"
        Me.dtb.Size = New System.Drawing.Size(96, 20)
        Me.dtb.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.dtb, "Opening Date")
        Me.dtb.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "&Date"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(2, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(136, 3)
        Me.Label4.TabIndex = 43
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(3, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 3)
        Me.Label3.TabIndex = 41
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 128)
        Me.lblstyle.Name = "lblstyle"
        Me.lblstyle.Size = New System.Drawing.Size(136, 3)
        Me.lblstyle.TabIndex = 39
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
        'btnextract
        '
        Me.btnextract.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnextract.Location = New System.Drawing.Point(3, 136)
        Me.btnextract.Name = "btnextract"
        Me.btnextract.Size = New System.Drawing.Size(141, 24)
        Me.btnextract.TabIndex = 0
        Me.btnextract.Text = "Extract     F5"
        '
        'chkindledger
        '
        Me.chkindledger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkindledger.Location = New System.Drawing.Point(8, 248)
        Me.chkindledger.Name = "chkindledger"
        Me.chkindledger.Size = New System.Drawing.Size(128, 16)
        Me.chkindledger.TabIndex = 52
        Me.chkindledger.Text = "Filter by Item Name"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.rbtnall, Me.rbtnpurchase_return, Me.rbtnsalesbill, Me.rbtnpurchase, Me.rbtnsales_return})
        Me.GroupBox2.Location = New System.Drawing.Point(0, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(144, 141)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        '
        'rbtnall
        '
        Me.rbtnall.Checked = True
        Me.rbtnall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnall.Location = New System.Drawing.Point(8, 8)
        Me.rbtnall.Name = "rbtnall"
        Me.rbtnall.Size = New System.Drawing.Size(128, 24)
        Me.rbtnall.TabIndex = 4
        Me.rbtnall.TabStop = True
        Me.rbtnall.Text = "All"
        '
        'rbtnpurchase_return
        '
        Me.rbtnpurchase_return.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnpurchase_return.Location = New System.Drawing.Point(8, 56)
        Me.rbtnpurchase_return.Name = "rbtnpurchase_return"
        Me.rbtnpurchase_return.Size = New System.Drawing.Size(120, 32)
        Me.rbtnpurchase_return.TabIndex = 2
        Me.rbtnpurchase_return.Text = "Purchase Return Invoice"
        '
        'rbtnsalesbill
        '
        Me.rbtnsalesbill.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnsalesbill.Location = New System.Drawing.Point(8, 88)
        Me.rbtnsalesbill.Name = "rbtnsalesbill"
        Me.rbtnsalesbill.Size = New System.Drawing.Size(128, 24)
        Me.rbtnsalesbill.TabIndex = 1
        Me.rbtnsalesbill.Text = "Sales Invoice"
        '
        'rbtnpurchase
        '
        Me.rbtnpurchase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnpurchase.Location = New System.Drawing.Point(8, 32)
        Me.rbtnpurchase.Name = "rbtnpurchase"
        Me.rbtnpurchase.Size = New System.Drawing.Size(128, 24)
        Me.rbtnpurchase.TabIndex = 0
        Me.rbtnpurchase.Text = "Purchase Invoice"
        '
        'rbtnsales_return
        '
        Me.rbtnsales_return.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.rbtnsales_return.Location = New System.Drawing.Point(8, 108)
        Me.rbtnsales_return.Name = "rbtnsales_return"
        Me.rbtnsales_return.Size = New System.Drawing.Size(128, 28)
        Me.rbtnsales_return.TabIndex = 3
        Me.rbtnsales_return.Text = "Sales Return Invoice"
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
        Me.Menuedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menurefresh, Me.Menumnudaily})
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
        'Menumnudaily
        '
        Me.Menumnudaily.Index = 1
        Me.Menumnudaily.MergeOrder = 11
        Me.Menumnudaily.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.Menumnudaily.Text = "Daily"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(654, 16)
        Me.lbltophead.TabIndex = 18
        Me.lbltophead.Text = "Invoice Details."
        '
        'frminvoice_details_repo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(654, 471)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panel1, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frminvoice_details_repo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Paneldetails.ResumeLayout(False)
        CType(Me.flex_item, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flex_party, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flex_invoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Menuedit As System.Windows.Forms.MenuItem
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents cmbselect As System.Windows.Forms.ComboBox
    Friend WithEvents chkindledger As System.Windows.Forms.CheckBox
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents Menumnudaily As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnpurchase As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnsalesbill As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnpurchase_return As System.Windows.Forms.RadioButton
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents rbtnsales_return As System.Windows.Forms.RadioButton
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbtnall As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbparty As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkpartywise As System.Windows.Forms.CheckBox
    Friend WithEvents flex_party As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents flex_item As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents flex_invoice As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents dtb As System.Windows.Forms.DateTimePicker
    Friend WithEvents dte As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnextract As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Menurefresh As System.Windows.Forms.MenuItem
End Class
