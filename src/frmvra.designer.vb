Partial Class frmvra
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

    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents Menumainedit As System.Windows.Forms.MenuItem
    Friend WithEvents Menuadd As System.Windows.Forms.MenuItem
    Friend WithEvents Menudelete As System.Windows.Forms.MenuItem
    Friend WithEvents cMenudelete As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents cMenuadd As System.Windows.Forms.MenuItem
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents flexGrid_j As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbhead As System.Windows.Forms.ComboBox
    Friend WithEvents Menusave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents txtparticular As System.Windows.Forms.TextBox
    Friend WithEvents flexGrid_rp As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Menuloadgrid As System.Windows.Forms.MenuItem
    Friend WithEvents txttcredit As System.Windows.Forms.Label
    Friend WithEvents dt As System.Windows.Forms.DateTimePicker
    Friend WithEvents txttdebit As System.Windows.Forms.Label
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents chkreceipt As System.Windows.Forms.CheckBox
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents lblby As System.Windows.Forms.Label
    Friend WithEvents chkvoucher As System.Windows.Forms.CheckBox
    Friend WithEvents cmbby As System.Windows.Forms.ComboBox
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents txtno As System.Windows.Forms.TextBox
    Friend WithEvents chkjournal As System.Windows.Forms.CheckBox
    Friend WithEvents lbltxtno As System.Windows.Forms.Label
    Friend WithEvents Menumainvoucher As System.Windows.Forms.MenuItem
    Friend WithEvents Menureceipt As System.Windows.Forms.MenuItem
    Friend WithEvents Menudeletevoucher As System.Windows.Forms.MenuItem
    Friend WithEvents Menupayment As System.Windows.Forms.MenuItem
    Friend WithEvents Menujournal As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel = New System.Windows.Forms.Panel
        Me.flexGrid_rp = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.cMenuadd = New System.Windows.Forms.MenuItem
        Me.cMenudelete = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menuloadgrid = New System.Windows.Forms.MenuItem
        Me.txttcredit = New System.Windows.Forms.Label
        Me.txttdebit = New System.Windows.Forms.Label
        Me.txtparticular = New System.Windows.Forms.TextBox
        Me.lblby = New System.Windows.Forms.Label
        Me.cmbby = New System.Windows.Forms.ComboBox
        Me.dt = New System.Windows.Forms.DateTimePicker
        Me.lbldate = New System.Windows.Forms.Label
        Me.txtno = New System.Windows.Forms.TextBox
        Me.lbltxtno = New System.Windows.Forms.Label
        Me.flexGrid_j = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Menumainedit = New System.Windows.Forms.MenuItem
        Me.Menuadd = New System.Windows.Forms.MenuItem
        Me.Menudelete = New System.Windows.Forms.MenuItem
        Me.Menusave = New System.Windows.Forms.MenuItem
        Me.Menumainvoucher = New System.Windows.Forms.MenuItem
        Me.Menureceipt = New System.Windows.Forms.MenuItem
        Me.Menupayment = New System.Windows.Forms.MenuItem
        Me.Menujournal = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.Menudeletevoucher = New System.Windows.Forms.MenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.cmbhead = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.chkjournal = New System.Windows.Forms.CheckBox
        Me.chkvoucher = New System.Windows.Forms.CheckBox
        Me.chkreceipt = New System.Windows.Forms.CheckBox
        Me.lbltophead = New System.Windows.Forms.Label
        Me.Panel.SuspendLayout()
        CType(Me.flexGrid_rp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.flexGrid_j, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Paneldetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Panel.Controls.AddRange(New System.Windows.Forms.Control() {Me.flexGrid_rp, Me.txttcredit, Me.txttdebit, Me.txtparticular, Me.lblby, Me.cmbby, Me.dt, Me.lbldate, Me.txtno, Me.lbltxtno, Me.flexGrid_j})
        Me.Panel.Location = New System.Drawing.Point(152, 16)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(456, 345)
        Me.Panel.TabIndex = 0
        '
        'flexGrid_rp
        '
        Me.flexGrid_rp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flexGrid_rp.AutoGenerateColumns = False
        Me.flexGrid_rp.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.flexGrid_rp.ColumnInfo = "2,0,0,0,0,85,Columns:0{Width:294;Caption:""Ledger Name"";}" & Microsoft.VisualBasic.ChrW(9) & "1{Width:104;Caption:""Amount"";DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & Microsoft.VisualBasic.ChrW(9)
        Me.flexGrid_rp.ContextMenu = Me.ContextMenu1
        Me.flexGrid_rp.ExtendLastCol = True
        Me.flexGrid_rp.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.flexGrid_rp.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.flexGrid_rp.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.flexGrid_rp.Location = New System.Drawing.Point(80, 101)
        Me.flexGrid_rp.Name = "flexGrid_rp"
        Me.flexGrid_rp.Rows.Count = 1
        Me.flexGrid_rp.ScrollTips = True
        Me.flexGrid_rp.ShowCellLabels = True
        Me.flexGrid_rp.Size = New System.Drawing.Size(368, 208)
        Me.flexGrid_rp.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Focus{BackColor:Info;}" & Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9))
        Me.flexGrid_rp.TabIndex = 52
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cMenuadd, Me.cMenudelete, Me.MenuItem1, Me.Menuloadgrid})
        '
        'cMenuadd
        '
        Me.cMenuadd.Index = 0
        Me.cMenuadd.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.cMenuadd.Text = "Add New Item.."
        '
        'cMenudelete
        '
        Me.cMenudelete.Index = 1
        Me.cMenudelete.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.cMenudelete.Text = "Delete"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'Menuloadgrid
        '
        Me.Menuloadgrid.Enabled = False
        Me.Menuloadgrid.Index = 3
        Me.Menuloadgrid.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.Menuloadgrid.Text = "Load Old Data"
        '
        'txttcredit
        '
        Me.txttcredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttcredit.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txttcredit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txttcredit.Location = New System.Drawing.Point(312, 316)
        Me.txttcredit.Name = "txttcredit"
        Me.txttcredit.Size = New System.Drawing.Size(112, 20)
        Me.txttcredit.TabIndex = 26
        Me.txttcredit.Text = "0.00"
        Me.txttcredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttdebit
        '
        Me.txttdebit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txttdebit.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txttdebit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txttdebit.Location = New System.Drawing.Point(32, 316)
        Me.txttdebit.Name = "txttdebit"
        Me.txttdebit.Size = New System.Drawing.Size(112, 20)
        Me.txttdebit.TabIndex = 25
        Me.txttdebit.Text = "0.00"
        Me.txttdebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtparticular
        '
        Me.txtparticular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtparticular.AutoSize = False
        Me.txtparticular.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtparticular.Location = New System.Drawing.Point(80, 56)
        Me.txtparticular.MaxLength = 150
        Me.txtparticular.Name = "txtparticular"
        Me.txtparticular.Size = New System.Drawing.Size(368, 40)
        Me.txtparticular.TabIndex = 6
        Me.txtparticular.Text = ""
        '
        'lblby
        '
        Me.lblby.Location = New System.Drawing.Point(16, 36)
        Me.lblby.Name = "lblby"
        Me.lblby.Size = New System.Drawing.Size(64, 16)
        Me.lblby.TabIndex = 4
        Me.lblby.Text = "To."
        Me.lblby.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbby
        '
        Me.cmbby.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbby.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbby.Location = New System.Drawing.Point(80, 32)
        Me.cmbby.Name = "cmbby"
        Me.cmbby.Size = New System.Drawing.Size(368, 21)
        Me.cmbby.Sorted = True
        Me.cmbby.TabIndex = 5
        '
        'dt
        '
        Me.dt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dt.CustomFormat = "dd/mm/yyyy"
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dt.Location = New System.Drawing.Point(352, 7)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(96, 20)
        Me.dt.TabIndex = 3
        Me.dt.Value = New Date(2004, 9, 23, 0, 0, 0, 0)
        '
        'lbldate
        '
        Me.lbldate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbldate.AutoSize = True
        Me.lbldate.Location = New System.Drawing.Point(320, 11)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(28, 13)
        Me.lbldate.TabIndex = 2
        Me.lbldate.Text = "&Date"
        '
        'txtno
        '
        Me.txtno.Location = New System.Drawing.Point(80, 7)
        Me.txtno.Name = "txtno"
        Me.txtno.Size = New System.Drawing.Size(112, 20)
        Me.txtno.TabIndex = 1
        Me.txtno.Text = ""
        '
        'lbltxtno
        '
        Me.lbltxtno.Location = New System.Drawing.Point(8, 12)
        Me.lbltxtno.Name = "lbltxtno"
        Me.lbltxtno.Size = New System.Drawing.Size(72, 11)
        Me.lbltxtno.TabIndex = 0
        Me.lbltxtno.Text = "ADJ &No."
        Me.lbltxtno.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'flexGrid_j
        '
        Me.flexGrid_j.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flexGrid_j.AutoGenerateColumns = False
        Me.flexGrid_j.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Light3D
        Me.flexGrid_j.ColumnInfo = "4,0,0,0,0,85,Columns:0{Width:100;Caption:""Debit"";DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & Microsoft.VisualBasic.ChrW(9) & "1{Width:191;Caption:""Ledger Name"";}" & Microsoft.VisualBasic.ChrW(9) & "2{Width:200;Caption:""Particular"";DataType:System.String;TextAlign:LeftCenter;}" & Microsoft.VisualBasic.ChrW(9) & "3{Caption:""Credit"";DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & Microsoft.VisualBasic.ChrW(9)
        Me.flexGrid_j.ContextMenu = Me.ContextMenu1
        Me.flexGrid_j.ExtendLastCol = True
        Me.flexGrid_j.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.flexGrid_j.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.flexGrid_j.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.flexGrid_j.Location = New System.Drawing.Point(32, 31)
        Me.flexGrid_j.Name = "flexGrid_j"
        Me.flexGrid_j.Rows.Count = 1
        Me.flexGrid_j.ScrollTips = True
        Me.flexGrid_j.ShowCellLabels = True
        Me.flexGrid_j.Size = New System.Drawing.Size(416, 278)
        Me.flexGrid_j.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Focus{BackColor:Info;}" & Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9))
        Me.flexGrid_j.TabIndex = 53
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile, Me.Menumainedit, Me.Menumainvoucher})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupreview, Me.MenuItem2})
        Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menufile.Text = "&File"
        '
        'Menupreview
        '
        Me.Menupreview.Checked = True
        Me.Menupreview.Index = 0
        Me.Menupreview.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menupreview.Text = "Print Preview"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MergeOrder = 2
        Me.MenuItem2.Text = "-"
        '
        'Menumainedit
        '
        Me.Menumainedit.Index = 1
        Me.Menumainedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuadd, Me.Menudelete, Me.Menusave})
        Me.Menumainedit.MergeOrder = 1
        Me.Menumainedit.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menumainedit.Text = "&Edit"
        '
        'Menuadd
        '
        Me.Menuadd.Index = 0
        Me.Menuadd.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.Menuadd.Text = "Add"
        '
        'Menudelete
        '
        Me.Menudelete.Index = 1
        Me.Menudelete.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.Menudelete.Text = "Delete"
        '
        'Menusave
        '
        Me.Menusave.Index = 2
        Me.Menusave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.Menusave.Text = "Save"
        '
        'Menumainvoucher
        '
        Me.Menumainvoucher.Index = 2
        Me.Menumainvoucher.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menureceipt, Me.Menupayment, Me.Menujournal, Me.MenuItem8, Me.Menudeletevoucher})
        Me.Menumainvoucher.MergeOrder = 1
        Me.Menumainvoucher.Text = "Vouc&her"
        '
        'Menureceipt
        '
        Me.Menureceipt.Index = 0
        Me.Menureceipt.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.Menureceipt.Text = "&Receipt"
        '
        'Menupayment
        '
        Me.Menupayment.Index = 1
        Me.Menupayment.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.Menupayment.Text = "&Payment"
        '
        'Menujournal
        '
        Me.Menujournal.Index = 2
        Me.Menujournal.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.Menujournal.Text = "&Journal"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 3
        Me.MenuItem8.Text = "-"
        '
        'Menudeletevoucher
        '
        Me.Menudeletevoucher.Enabled = False
        Me.Menudeletevoucher.Index = 4
        Me.Menudeletevoucher.Text = "&Delete Voucher"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox1.TabIndex = 161
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Today"
        '
        'lbltoday
        '
        Me.lbltoday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltoday.Location = New System.Drawing.Point(3, 16)
        Me.lbltoday.Name = "lbltoday"
        Me.lbltoday.Size = New System.Drawing.Size(130, 45)
        Me.lbltoday.TabIndex = 1111
        Me.lbltoday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbhead, Me.Label2, Me.Label1, Me.btnsave, Me.btndelete, Me.btnadd, Me.chkjournal, Me.chkvoucher, Me.chkreceipt, Me.GroupBox1})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 342)
        Me.Paneldetails.TabIndex = 42
        '
        'cmbhead
        '
        Me.cmbhead.Location = New System.Drawing.Point(16, 320)
        Me.cmbhead.MaxDropDownItems = 15
        Me.cmbhead.Name = "cmbhead"
        Me.cmbhead.Size = New System.Drawing.Size(120, 21)
        Me.cmbhead.Sorted = True
        Me.cmbhead.TabIndex = 162
        Me.cmbhead.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(4, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 3)
        Me.Label2.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(4, 313)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 3)
        Me.Label1.TabIndex = 49
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsave.Location = New System.Drawing.Point(4, 81)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(136, 24)
        Me.btnsave.TabIndex = 10
        Me.btnsave.Text = "&Save to Ledger"
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btndelete.Location = New System.Drawing.Point(4, 152)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(136, 24)
        Me.btndelete.TabIndex = 9
        Me.btndelete.Text = "Delete "
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.btnadd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnadd.Location = New System.Drawing.Point(4, 113)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(136, 24)
        Me.btnadd.TabIndex = 7
        Me.btnadd.Text = "&Add  "
        '
        'chkjournal
        '
        Me.chkjournal.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkjournal.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.chkjournal.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkjournal.Location = New System.Drawing.Point(4, 281)
        Me.chkjournal.Name = "chkjournal"
        Me.chkjournal.Size = New System.Drawing.Size(136, 24)
        Me.chkjournal.TabIndex = 48
        Me.chkjournal.Text = "&Journal.    F7"
        Me.chkjournal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkvoucher
        '
        Me.chkvoucher.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkvoucher.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.chkvoucher.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkvoucher.Location = New System.Drawing.Point(4, 249)
        Me.chkvoucher.Name = "chkvoucher"
        Me.chkvoucher.Size = New System.Drawing.Size(136, 24)
        Me.chkvoucher.TabIndex = 47
        Me.chkvoucher.Text = "&Payment.   F6"
        Me.chkvoucher.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkreceipt
        '
        Me.chkreceipt.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkreceipt.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.chkreceipt.Checked = True
        Me.chkreceipt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkreceipt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkreceipt.Location = New System.Drawing.Point(4, 217)
        Me.chkreceipt.Name = "chkreceipt"
        Me.chkreceipt.Size = New System.Drawing.Size(136, 24)
        Me.chkreceipt.TabIndex = 46
        Me.chkreceipt.Text = " &Receipt.    F5"
        Me.chkreceipt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(618, 16)
        Me.lbltophead.TabIndex = 43
        Me.lbltophead.Text = "Voucher."
        '
        'frmvra
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.ClientSize = New System.Drawing.Size(618, 358)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Paneldetails, Me.Panel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Name = "frmvra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel.ResumeLayout(False)
        CType(Me.flexGrid_rp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.flexGrid_j, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.Paneldetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
