Option Strict Off
Option Explicit On

Partial Class frmpurchase_info
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents flexGrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Menupurchase As System.Windows.Forms.MenuItem
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents Menuloadgrid As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents lblnetamt As System.Windows.Forms.Label
    Friend WithEvents cMenuadd As System.Windows.Forms.MenuItem
    Friend WithEvents txtaddother As System.Windows.Forms.TextBox
    Friend WithEvents txtlessother As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents txttotal As System.Windows.Forms.TextBox
    Friend WithEvents cMenudelete As System.Windows.Forms.MenuItem
    Friend WithEvents txtvat As System.Windows.Forms.TextBox
    Friend WithEvents Menudelete As System.Windows.Forms.MenuItem
    Friend WithEvents cmbname As System.Windows.Forms.ComboBox
    Friend WithEvents txtcashamt As System.Windows.Forms.TextBox
    Friend WithEvents Menuadd As System.Windows.Forms.MenuItem
    Friend WithEvents txtrefno As System.Windows.Forms.TextBox
    Friend WithEvents Menumainedit As System.Windows.Forms.MenuItem
    Friend WithEvents txtnetamount As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents txtparticular As System.Windows.Forms.TextBox
    Friend WithEvents txtinvno As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents Menudeletepurchase As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnldetails As System.Windows.Forms.Panel
    Friend WithEvents Menupurchase_ret As System.Windows.Forms.MenuItem
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents Menumainpurchase As System.Windows.Forms.MenuItem
    Friend WithEvents Menusave As System.Windows.Forms.MenuItem
    Friend WithEvents btnpurchase_ret As System.Windows.Forms.RadioButton
    Friend WithEvents btnpurchase As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbname = New System.Windows.Forms.ComboBox
        Me.btnpurchase_ret = New System.Windows.Forms.RadioButton
        Me.btnpurchase = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnsave = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.pnldetails = New System.Windows.Forms.Panel
        Me.txtaddother = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtlessother = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txttotal = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtvat = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.flexGrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.cMenuadd = New System.Windows.Forms.MenuItem
        Me.cMenudelete = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.Menuloadgrid = New System.Windows.Forms.MenuItem
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtcashamt = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtrefno = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtnetamount = New System.Windows.Forms.TextBox
        Me.txtparticular = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dt = New System.Windows.Forms.DateTimePicker
        Me.txtinvno = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbtype = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblnetamt = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.Menumainedit = New System.Windows.Forms.MenuItem
        Me.Menuadd = New System.Windows.Forms.MenuItem
        Me.Menudelete = New System.Windows.Forms.MenuItem
        Me.Menusave = New System.Windows.Forms.MenuItem
        Me.Menumainpurchase = New System.Windows.Forms.MenuItem
        Me.Menupurchase = New System.Windows.Forms.MenuItem
        Me.Menupurchase_ret = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.Menudeletepurchase = New System.Windows.Forms.MenuItem
        Me.lbltophead = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnldetails.SuspendLayout()
        CType(Me.flexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbname, Me.btnpurchase_ret, Me.btnpurchase, Me.Label1, Me.btnsave, Me.btndelete, Me.btnadd, Me.GroupBox1})
        Me.Panel1.Location = New System.Drawing.Point(2, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(134, 408)
        Me.Panel1.TabIndex = 19
        '
        'cmbname
        '
        Me.cmbname.Location = New System.Drawing.Point(8, 360)
        Me.cmbname.Name = "cmbname"
        Me.cmbname.Size = New System.Drawing.Size(116, 21)
        Me.cmbname.Sorted = True
        Me.cmbname.TabIndex = 57
        Me.cmbname.Visible = False
        '
        'btnpurchase_ret
        '
        Me.btnpurchase_ret.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnpurchase_ret.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnpurchase_ret.Location = New System.Drawing.Point(4, 224)
        Me.btnpurchase_ret.Name = "btnpurchase_ret"
        Me.btnpurchase_ret.Size = New System.Drawing.Size(122, 24)
        Me.btnpurchase_ret.TabIndex = 56
        Me.btnpurchase_ret.Text = "Purchase &Return.   F6"
        Me.btnpurchase_ret.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnpurchase
        '
        Me.btnpurchase.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnpurchase.Checked = True
        Me.btnpurchase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnpurchase.Location = New System.Drawing.Point(4, 192)
        Me.btnpurchase.Name = "btnpurchase"
        Me.btnpurchase.Size = New System.Drawing.Size(122, 24)
        Me.btnpurchase.TabIndex = 55
        Me.btnpurchase.TabStop = True
        Me.btnpurchase.Text = " &Purchase.              F5"
        Me.btnpurchase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(0, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 3)
        Me.Label1.TabIndex = 54
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.btnsave.Enabled = False
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsave.Location = New System.Drawing.Point(4, 72)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(122, 24)
        Me.btnsave.TabIndex = 16
        Me.btnsave.Text = "&Save to Ledger"
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.btndelete.Enabled = False
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btndelete.Location = New System.Drawing.Point(4, 136)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(122, 24)
        Me.btndelete.TabIndex = 51
        Me.btndelete.Text = "Delete "
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.FromArgb(CType(224, Byte), CType(224, Byte), CType(224, Byte))
        Me.btnadd.Enabled = False
        Me.btnadd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnadd.Location = New System.Drawing.Point(4, 104)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(122, 24)
        Me.btnadd.TabIndex = 15
        Me.btnadd.Text = "&Add  "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(124, 64)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Today"
        '
        'lbltoday
        '
        Me.lbltoday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltoday.Location = New System.Drawing.Point(3, 16)
        Me.lbltoday.Name = "lbltoday"
        Me.lbltoday.Size = New System.Drawing.Size(118, 45)
        Me.lbltoday.TabIndex = 0
        Me.lbltoday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnldetails
        '
        Me.pnldetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtaddother, Me.Label13, Me.txtlessother, Me.Label12, Me.txttotal, Me.Label11, Me.txtvat, Me.Label10, Me.flexGrid, Me.Label9, Me.txtcashamt, Me.Label7, Me.txtrefno, Me.Label8, Me.txtnetamount, Me.txtparticular, Me.Label5, Me.dt, Me.txtinvno, Me.Label3, Me.cmbtype, Me.Label2, Me.Label4, Me.lblnetamt})
        Me.pnldetails.Location = New System.Drawing.Point(136, 16)
        Me.pnldetails.Name = "pnldetails"
        Me.pnldetails.Size = New System.Drawing.Size(632, 409)
        Me.pnldetails.TabIndex = 14
        '
        'txtaddother
        '
        Me.txtaddother.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtaddother.Location = New System.Drawing.Point(256, 382)
        Me.txtaddother.Name = "txtaddother"
        Me.txtaddother.Size = New System.Drawing.Size(96, 20)
        Me.txtaddother.TabIndex = 17
        Me.txtaddother.Text = "0.00"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(192, 384)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 16)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Add &Other :"
        '
        'txtlessother
        '
        Me.txtlessother.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtlessother.Location = New System.Drawing.Point(256, 338)
        Me.txtlessother.Name = "txtlessother"
        Me.txtlessother.Size = New System.Drawing.Size(96, 20)
        Me.txtlessother.TabIndex = 15
        Me.txtlessother.Text = "0.00"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(192, 340)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "&Less Other :"
        '
        'txttotal
        '
        Me.txttotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttotal.Enabled = False
        Me.txttotal.Location = New System.Drawing.Point(526, 336)
        Me.txttotal.Name = "txttotal"
        Me.txttotal.Size = New System.Drawing.Size(96, 20)
        Me.txttotal.TabIndex = 57
        Me.txttotal.Text = "0.00"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(488, 339)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "Total :"
        '
        'txtvat
        '
        Me.txtvat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtvat.Enabled = False
        Me.txtvat.Location = New System.Drawing.Point(526, 360)
        Me.txtvat.Name = "txtvat"
        Me.txtvat.Size = New System.Drawing.Size(96, 20)
        Me.txtvat.TabIndex = 55
        Me.txtvat.Text = "0.00"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(456, 364)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Vat Amount :"
        '
        'flexGrid
        '
        Me.flexGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flexGrid.AutoGenerateColumns = False
        Me.flexGrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flexGrid.ColumnInfo = "10,0,0,0,0,85,Columns:0{Width:182;Caption:""Item Name"";}" & vbTab & "1{Width:81;Caption:""Batch No"";DataType:System.String;TextAlign:LeftCenter;TextAlignFixed:RightCenter;}" & vbTab & "2{Width:63;Caption:""Expire Dt"";DataType:System.DateTime;Format:""d"";EditMask:""##-##-####"";TextAlign:LeftCenter;}" & vbTab & "3{Width:47;Caption:""MRP"";DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;}" & vbTab & "4{Width:48;Caption:""T Price"";DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;}" & vbTab & "5{Width:50;Caption:""Quantity"";DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;}" & vbTab & "6{Width:47;Caption:""LC"";DataType:System.Decimal;Format:""##########.##"";TextAlign:LeftCenter;}" & vbTab & "7{Width:34;Caption:""Vat%"";AllowEditing:False;DataType:System.Decimal;Format:""###.##"";TextAlign:RightCenter;}" & vbTab & "8{Width:37;Caption:""VAT"";AllowEditing:False;DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;}" & vbTab & "9{Width:61;Caption:""Amount"";AllowEditing:False;DataType:System.Decimal;Format:""##########.##"";TextAlign:RightCenter;}" & vbTab
        Me.flexGrid.ContextMenu = Me.ContextMenu1
        Me.flexGrid.ExtendLastCol = True
        Me.flexGrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.flexGrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.flexGrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.flexGrid.Location = New System.Drawing.Point(0, 96)
        Me.flexGrid.Name = "flexGrid"
        Me.flexGrid.Rows.Count = 1
        Me.flexGrid.ScrollTips = True
        Me.flexGrid.ShowCellLabels = True
        Me.flexGrid.Size = New System.Drawing.Size(632, 232)
        Me.flexGrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Focus{BackColor:Info;}" & vbTab & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flexGrid.TabIndex = 53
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
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(192, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 355)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Payment Details :"
        '
        'txtcashamt
        '
        Me.txtcashamt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtcashamt.Location = New System.Drawing.Point(88, 382)
        Me.txtcashamt.Name = "txtcashamt"
        Me.txtcashamt.Size = New System.Drawing.Size(96, 20)
        Me.txtcashamt.TabIndex = 13
        Me.txtcashamt.Text = "0.00"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(16, 384)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "&Cash Amount :"
        '
        'txtrefno
        '
        Me.txtrefno.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtrefno.Location = New System.Drawing.Point(320, 36)
        Me.txtrefno.MaxLength = 20
        Me.txtrefno.Name = "txtrefno"
        Me.txtrefno.Size = New System.Drawing.Size(120, 20)
        Me.txtrefno.TabIndex = 5
        Me.txtrefno.Text = ""
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.Location = New System.Drawing.Point(272, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Ref, No."
        '
        'txtnetamount
        '
        Me.txtnetamount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtnetamount.Location = New System.Drawing.Point(526, 382)
        Me.txtnetamount.Name = "txtnetamount"
        Me.txtnetamount.Size = New System.Drawing.Size(96, 20)
        Me.txtnetamount.TabIndex = 21
        Me.txtnetamount.Text = "0.00"
        '
        'txtparticular
        '
        Me.txtparticular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtparticular.AutoSize = False
        Me.txtparticular.Location = New System.Drawing.Point(104, 60)
        Me.txtparticular.MaxLength = 150
        Me.txtparticular.Name = "txtparticular"
        Me.txtparticular.Size = New System.Drawing.Size(520, 32)
        Me.txtparticular.TabIndex = 9
        Me.txtparticular.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Particular"
        '
        'dt
        '
        Me.dt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dt.Location = New System.Drawing.Point(536, 36)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(88, 20)
        Me.dt.TabIndex = 7
        '
        'txtinvno
        '
        Me.txtinvno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtinvno.Location = New System.Drawing.Point(104, 36)
        Me.txtinvno.MaxLength = 20
        Me.txtinvno.Name = "txtinvno"
        Me.txtinvno.Size = New System.Drawing.Size(120, 20)
        Me.txtinvno.TabIndex = 3
        Me.txtinvno.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "&Invoice No."
        '
        'cmbtype
        '
        Me.cmbtype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbtype.Location = New System.Drawing.Point(104, 8)
        Me.cmbtype.Name = "cmbtype"
        Me.cmbtype.Size = New System.Drawing.Size(520, 21)
        Me.cmbtype.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "&By, Trade Cr"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(464, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Invoice &Date"
        '
        'lblnetamt
        '
        Me.lblnetamt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblnetamt.AutoSize = True
        Me.lblnetamt.Location = New System.Drawing.Point(456, 386)
        Me.lblnetamt.Name = "lblnetamt"
        Me.lblnetamt.Size = New System.Drawing.Size(70, 13)
        Me.lblnetamt.TabIndex = 20
        Me.lblnetamt.Text = "&Net Amount :"
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menumainedit, Me.Menumainpurchase})
        '
        'Menumainedit
        '
        Me.Menumainedit.Index = 0
        Me.Menumainedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuadd, Me.Menudelete, Me.Menusave})
        Me.Menumainedit.MergeOrder = 1
        Me.Menumainedit.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menumainedit.Text = "&Edit"
        '
        'Menuadd
        '
        Me.Menuadd.Enabled = False
        Me.Menuadd.Index = 0
        Me.Menuadd.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.Menuadd.Text = "Add"
        '
        'Menudelete
        '
        Me.Menudelete.Enabled = False
        Me.Menudelete.Index = 1
        Me.Menudelete.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.Menudelete.Text = "Delete"
        '
        'Menusave
        '
        Me.Menusave.Enabled = False
        Me.Menusave.Index = 2
        Me.Menusave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.Menusave.Text = "Save"
        '
        'Menumainpurchase
        '
        Me.Menumainpurchase.Index = 1
        Me.Menumainpurchase.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupurchase, Me.Menupurchase_ret, Me.MenuItem8, Me.Menudeletepurchase})
        Me.Menumainpurchase.MergeOrder = 1
        Me.Menumainpurchase.Text = "Purchase"
        '
        'Menupurchase
        '
        Me.Menupurchase.Index = 0
        Me.Menupurchase.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.Menupurchase.Text = "&Purchase"
        '
        'Menupurchase_ret
        '
        Me.Menupurchase_ret.Index = 1
        Me.Menupurchase_ret.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.Menupurchase_ret.Text = "&Purchase Return"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 2
        Me.MenuItem8.Text = "-"
        '
        'Menudeletepurchase
        '
        Me.Menudeletepurchase.Enabled = False
        Me.Menudeletepurchase.Index = 3
        Me.Menudeletepurchase.Text = "&Delete Details"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(770, 16)
        Me.lbltophead.TabIndex = 20
        Me.lbltophead.Text = "Purchase Details."
        '
        'frmpurchase_info
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(770, 427)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.pnldetails, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Name = "frmpurchase_info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.pnldetails.ResumeLayout(False)
        CType(Me.flexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
