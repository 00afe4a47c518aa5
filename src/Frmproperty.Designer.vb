<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmproperty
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

    Friend WithEvents Backup As System.Windows.Forms.TabPage
    Friend WithEvents lblfileSize As System.Windows.Forms.Label
    Friend WithEvents Defaults As System.Windows.Forms.TabPage
    Friend WithEvents companyinfo As System.Windows.Forms.TabPage
    Friend WithEvents lblbackupdt As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtreceiptno As System.Windows.Forms.TextBox
    Friend WithEvents txtpaymentno As System.Windows.Forms.TextBox
    Friend WithEvents txtjournal As System.Windows.Forms.TextBox
    Friend WithEvents btndefaultapply As System.Windows.Forms.Button
    Friend WithEvents lblcreated As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtadd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtconfirmpassword As System.Windows.Forms.TextBox
    Friend WithEvents lblaccessed As System.Windows.Forms.Label
    Friend WithEvents txtnewpassword As System.Windows.Forms.TextBox
    Friend WithEvents txtoldpassword As System.Windows.Forms.TextBox
    Friend WithEvents btnpasswordapply As System.Windows.Forms.Button
    Friend WithEvents settings As System.Windows.Forms.TabPage
    Friend WithEvents chkstartup As System.Windows.Forms.CheckBox
    Friend WithEvents lblfilename As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnsettingapply As System.Windows.Forms.Button
    Friend WithEvents chkshow_in_startup_page As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblsizeondisk As System.Windows.Forms.Label
    Friend WithEvents txtcompanyname As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtadd3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lbllocation As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtitno As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btncompany_apply As System.Windows.Forms.Button
    Friend WithEvents General As System.Windows.Forms.TabPage
    Friend WithEvents txtmail_name As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtadd1 As System.Windows.Forms.TextBox
    Friend WithEvents dtfinancialyearstart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtfinancialyearend As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblDirectory As System.Windows.Forms.Label
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents txtdirectory As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnbackup As System.Windows.Forms.Button
    Friend WithEvents rbkpbtn1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rbkpbtn2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents rbkpbtn3 As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkautobkp As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnbkpapply As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents bkpfilename As System.Windows.Forms.ComboBox
    Friend WithEvents lbllstbackupdt As System.Windows.Forms.Label
    Friend WithEvents chkcompresebkp As System.Windows.Forms.CheckBox
    Friend WithEvents btnyearsetting As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmbrndamt_ledg As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmbbankcharge_ledg As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtsales_billno As System.Windows.Forms.TextBox
    Friend WithEvents txtsales_ret_billno As System.Windows.Forms.TextBox
    Friend WithEvents chkvraprint As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents chksalesprint As System.Windows.Forms.CheckBox
    Friend WithEvents chkvprintpreview As System.Windows.Forms.CheckBox
    Friend WithEvents chksprintpreview As System.Windows.Forms.CheckBox
    Friend WithEvents cmbsales_addotherledg As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txttinno As System.Windows.Forms.TextBox
    Friend WithEvents btnbackupbrowse As System.Windows.Forms.Button
    Friend WithEvents chkcompanybackup As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents txtobstock_value As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtclosingstock_value As System.Windows.Forms.TextBox
    Friend WithEvents Security As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtphone As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.General = New System.Windows.Forms.TabPage
        Me.companyinfo = New System.Windows.Forms.TabPage
        Me.Defaults = New System.Windows.Forms.TabPage
        Me.settings = New System.Windows.Forms.TabPage
        Me.Security = New System.Windows.Forms.TabPage
        Me.Backup = New System.Windows.Forms.TabPage
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.lblfilename = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbllocation = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblfileSize = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblcreated = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblaccessed = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblbackupdt = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtcompanyname = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtmail_name = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtadd1 = New System.Windows.Forms.TextBox
        Me.txtadd2 = New System.Windows.Forms.TextBox
        Me.txtadd3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtphone = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txttinno = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtitno = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.dtfinancialyearstart = New System.Windows.Forms.DateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.dtfinancialyearend = New System.Windows.Forms.DateTimePicker
        Me.btnyearsetting = New System.Windows.Forms.Button
        Me.btncompany_apply = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbbankcharge_ledg = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbrndamt_ledg = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbsales_addotherledg = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtobstock_value = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtclosingstock_value = New System.Windows.Forms.TextBox
        Me.chkvraprint = New System.Windows.Forms.CheckBox
        Me.chkvprintpreview = New System.Windows.Forms.CheckBox
        Me.chksalesprint = New System.Windows.Forms.CheckBox
        Me.chksprintpreview = New System.Windows.Forms.CheckBox
        Me.btndefaultapply = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtreceiptno = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtpaymentno = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtjournal = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtsales_billno = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtsales_ret_billno = New System.Windows.Forms.TextBox
        Me.chkstartup = New System.Windows.Forms.CheckBox
        Me.chkshow_in_startup_page = New System.Windows.Forms.CheckBox
        Me.btnsettingapply = New System.Windows.Forms.Button
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtoldpassword = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtnewpassword = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtconfirmpassword = New System.Windows.Forms.TextBox
        Me.btnpasswordapply = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtdirectory = New System.Windows.Forms.TextBox
        Me.btnbackupbrowse = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.bkpfilename = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.rbkpbtn1 = New System.Windows.Forms.RadioButton
        Me.rbkpbtn2 = New System.Windows.Forms.RadioButton
        Me.rbkpbtn3 = New System.Windows.Forms.RadioButton
        Me.chkautobkp = New System.Windows.Forms.CheckBox
        Me.chkcompresebkp = New System.Windows.Forms.CheckBox
        Me.chkcompanybackup = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.lbllstbackupdt = New System.Windows.Forms.Label
        Me.btnbackup = New System.Windows.Forms.Button
        Me.btnbkpapply = New System.Windows.Forms.Button
        Me.btncancel = New System.Windows.Forms.Button
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.AddRange(New System.Windows.Forms.Control() {Me.General, Me.companyinfo, Me.Defaults, Me.settings, Me.Security, Me.Backup})
        Me.TabControl.Location = New System.Drawing.Point(8, 8)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(424, 344)
        Me.TabControl.TabIndex = 0
        '
        'General
        '
        Me.General.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox, Me.lblfilename, Me.Label1, Me.lbllocation, Me.Label2, Me.lblfileSize, Me.Label3, Me.lblcreated, Me.Label4, Me.lblaccessed, Me.Label5, Me.lblbackupdt})
        Me.General.Location = New System.Drawing.Point(4, 22)
        Me.General.Name = "General"
        Me.General.Size = New System.Drawing.Size(416, 318)
        Me.General.TabIndex = 0
        Me.General.Text = "General"
        Me.PictureBox.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox.TabIndex = 0
        Me.PictureBox.TabStop = False
        Me.lblfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblfilename.Location = New System.Drawing.Point(56, 20)
        Me.lblfilename.Name = "lblfilename"
        Me.lblfilename.Size = New System.Drawing.Size(340, 16)
        Me.lblfilename.TabIndex = 1
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Location:"
        Me.lbllocation.Location = New System.Drawing.Point(112, 60)
        Me.lbllocation.Name = "lbllocation"
        Me.lbllocation.Size = New System.Drawing.Size(292, 32)
        Me.lbllocation.TabIndex = 3
        Me.Label2.Location = New System.Drawing.Point(12, 96)
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Size:"
        Me.lblfileSize.Location = New System.Drawing.Point(112, 96)
        Me.lblfileSize.Name = "lblfileSize"
        Me.lblfileSize.Size = New System.Drawing.Size(292, 16)
        Me.lblfileSize.TabIndex = 5
        Me.Label3.Location = New System.Drawing.Point(12, 120)
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Created:"
        Me.lblcreated.Location = New System.Drawing.Point(112, 120)
        Me.lblcreated.Name = "lblcreated"
        Me.lblcreated.Size = New System.Drawing.Size(292, 16)
        Me.lblcreated.TabIndex = 7
        Me.Label4.Location = New System.Drawing.Point(12, 144)
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Accessed:"
        Me.lblaccessed.Location = New System.Drawing.Point(112, 144)
        Me.lblaccessed.Name = "lblaccessed"
        Me.lblaccessed.Size = New System.Drawing.Size(292, 16)
        Me.lblaccessed.TabIndex = 9
        Me.Label5.Location = New System.Drawing.Point(12, 168)
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Last Backup:"
        Me.lblbackupdt.Location = New System.Drawing.Point(112, 168)
        Me.lblbackupdt.Name = "lblbackupdt"
        Me.lblbackupdt.Size = New System.Drawing.Size(292, 16)
        Me.lblbackupdt.TabIndex = 11
        '
        'companyinfo
        '
        Me.companyinfo.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.txtcompanyname, Me.Label7, Me.txtmail_name, Me.Label8, Me.txtadd1, Me.txtadd2, Me.txtadd3, Me.Label9, Me.txtphone, Me.Label10, Me.txtemail, Me.Label11, Me.txttinno, Me.Label12, Me.txtitno, Me.Label13, Me.dtfinancialyearstart, Me.Label14, Me.dtfinancialyearend, Me.btnyearsetting, Me.btncompany_apply})
        Me.companyinfo.Location = New System.Drawing.Point(4, 22)
        Me.companyinfo.Name = "companyinfo"
        Me.companyinfo.Size = New System.Drawing.Size(416, 318)
        Me.companyinfo.TabIndex = 1
        Me.companyinfo.Text = "Company Info"
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Company Name"
        Me.txtcompanyname.Location = New System.Drawing.Point(128, 12)
        Me.txtcompanyname.MaxLength = 50
        Me.txtcompanyname.Name = "txtcompanyname"
        Me.txtcompanyname.Size = New System.Drawing.Size(276, 20)
        Me.txtcompanyname.TabIndex = 1
        Me.Label7.Location = New System.Drawing.Point(12, 40)
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Mailing Name"
        Me.txtmail_name.Location = New System.Drawing.Point(128, 36)
        Me.txtmail_name.MaxLength = 50
        Me.txtmail_name.Name = "txtmail_name"
        Me.txtmail_name.Size = New System.Drawing.Size(276, 20)
        Me.txtmail_name.TabIndex = 3
        Me.Label8.Location = New System.Drawing.Point(12, 64)
        Me.Label8.Size = New System.Drawing.Size(112, 16)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Address"
        Me.txtadd1.Location = New System.Drawing.Point(128, 60)
        Me.txtadd1.MaxLength = 50
        Me.txtadd1.Name = "txtadd1"
        Me.txtadd1.Size = New System.Drawing.Size(276, 20)
        Me.txtadd1.TabIndex = 5
        Me.txtadd2.Location = New System.Drawing.Point(128, 84)
        Me.txtadd2.MaxLength = 50
        Me.txtadd2.Name = "txtadd2"
        Me.txtadd2.Size = New System.Drawing.Size(276, 20)
        Me.txtadd2.TabIndex = 6
        Me.txtadd3.Location = New System.Drawing.Point(128, 108)
        Me.txtadd3.MaxLength = 50
        Me.txtadd3.Name = "txtadd3"
        Me.txtadd3.Size = New System.Drawing.Size(276, 20)
        Me.txtadd3.TabIndex = 7
        Me.Label9.Location = New System.Drawing.Point(12, 136)
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Phone"
        Me.txtphone.Location = New System.Drawing.Point(128, 132)
        Me.txtphone.MaxLength = 50
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(276, 20)
        Me.txtphone.TabIndex = 9
        Me.Label10.Location = New System.Drawing.Point(12, 160)
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "E-mail"
        Me.txtemail.Location = New System.Drawing.Point(128, 156)
        Me.txtemail.MaxLength = 50
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(276, 20)
        Me.txtemail.TabIndex = 11
        Me.Label11.Location = New System.Drawing.Point(12, 184)
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "TIN No"
        Me.txttinno.Location = New System.Drawing.Point(128, 180)
        Me.txttinno.MaxLength = 30
        Me.txttinno.Name = "txttinno"
        Me.txttinno.Size = New System.Drawing.Size(140, 20)
        Me.txttinno.TabIndex = 13
        Me.Label12.Location = New System.Drawing.Point(12, 208)
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "IT No"
        Me.txtitno.Location = New System.Drawing.Point(128, 204)
        Me.txtitno.MaxLength = 30
        Me.txtitno.Name = "txtitno"
        Me.txtitno.Size = New System.Drawing.Size(140, 20)
        Me.txtitno.TabIndex = 15
        Me.Label13.Location = New System.Drawing.Point(12, 232)
        Me.Label13.Size = New System.Drawing.Size(112, 16)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Financial Year"
        Me.dtfinancialyearstart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfinancialyearstart.Location = New System.Drawing.Point(128, 228)
        Me.dtfinancialyearstart.Name = "dtfinancialyearstart"
        Me.dtfinancialyearstart.Size = New System.Drawing.Size(100, 20)
        Me.dtfinancialyearstart.TabIndex = 17
        Me.Label14.Location = New System.Drawing.Point(236, 232)
        Me.Label14.Size = New System.Drawing.Size(24, 16)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "to"
        Me.dtfinancialyearend.Enabled = False
        Me.dtfinancialyearend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtfinancialyearend.Location = New System.Drawing.Point(264, 228)
        Me.dtfinancialyearend.Name = "dtfinancialyearend"
        Me.dtfinancialyearend.Size = New System.Drawing.Size(100, 20)
        Me.dtfinancialyearend.TabIndex = 19
        Me.btnyearsetting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnyearsetting.Location = New System.Drawing.Point(128, 256)
        Me.btnyearsetting.Name = "btnyearsetting"
        Me.btnyearsetting.Size = New System.Drawing.Size(184, 22)
        Me.btnyearsetting.TabIndex = 20
        Me.btnyearsetting.Visible = False
        Me.btncompany_apply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btncompany_apply.Location = New System.Drawing.Point(316, 284)
        Me.btncompany_apply.Name = "btncompany_apply"
        Me.btncompany_apply.Size = New System.Drawing.Size(88, 22)
        Me.btncompany_apply.TabIndex = 21
        Me.btncompany_apply.Text = "&Apply"
        '
        'Defaults
        '
        Me.Defaults.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.Label20, Me.cmbbankcharge_ledg, Me.Label21, Me.cmbrndamt_ledg, Me.Label22, Me.cmbsales_addotherledg, Me.Label23, Me.txtobstock_value, Me.Label24, Me.txtclosingstock_value, Me.chkvraprint, Me.chkvprintpreview, Me.chksalesprint, Me.chksprintpreview, Me.btndefaultapply})
        Me.Defaults.Location = New System.Drawing.Point(4, 22)
        Me.Defaults.Name = "Defaults"
        Me.Defaults.Size = New System.Drawing.Size(416, 318)
        Me.Defaults.TabIndex = 2
        Me.Defaults.Text = "Defaults"
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label15, Me.txtreceiptno, Me.Label16, Me.txtpaymentno, Me.Label17, Me.txtjournal, Me.Label18, Me.txtsales_billno, Me.Label19, Me.txtsales_ret_billno})
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Next Numbers"
        Me.Label20.Location = New System.Drawing.Point(12, 116)
        Me.Label20.Size = New System.Drawing.Size(136, 16)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Bank Charges Ledger"
        Me.cmbbankcharge_ledg.Location = New System.Drawing.Point(152, 112)
        Me.cmbbankcharge_ledg.Name = "cmbbankcharge_ledg"
        Me.cmbbankcharge_ledg.Size = New System.Drawing.Size(252, 21)
        Me.cmbbankcharge_ledg.TabIndex = 2
        Me.Label21.Location = New System.Drawing.Point(12, 140)
        Me.Label21.Size = New System.Drawing.Size(136, 16)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Round Off Ledger"
        Me.cmbrndamt_ledg.Location = New System.Drawing.Point(152, 136)
        Me.cmbrndamt_ledg.Name = "cmbrndamt_ledg"
        Me.cmbrndamt_ledg.Size = New System.Drawing.Size(252, 21)
        Me.cmbrndamt_ledg.TabIndex = 4
        Me.Label22.Location = New System.Drawing.Point(12, 164)
        Me.Label22.Size = New System.Drawing.Size(136, 16)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Sales Other Charges"
        Me.cmbsales_addotherledg.Location = New System.Drawing.Point(152, 160)
        Me.cmbsales_addotherledg.Name = "cmbsales_addotherledg"
        Me.cmbsales_addotherledg.Size = New System.Drawing.Size(252, 21)
        Me.cmbsales_addotherledg.TabIndex = 6
        Me.Label23.Location = New System.Drawing.Point(12, 192)
        Me.Label23.Size = New System.Drawing.Size(136, 16)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Opening Stock Value"
        Me.txtobstock_value.Location = New System.Drawing.Point(152, 188)
        Me.txtobstock_value.Name = "txtobstock_value"
        Me.txtobstock_value.Size = New System.Drawing.Size(84, 20)
        Me.txtobstock_value.TabIndex = 8
        Me.Label24.Location = New System.Drawing.Point(244, 192)
        Me.Label24.Size = New System.Drawing.Size(76, 16)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Closing Stock"
        Me.txtclosingstock_value.Location = New System.Drawing.Point(320, 188)
        Me.txtclosingstock_value.Name = "txtclosingstock_value"
        Me.txtclosingstock_value.Size = New System.Drawing.Size(84, 20)
        Me.txtclosingstock_value.TabIndex = 10
        Me.chkvraprint.Location = New System.Drawing.Point(12, 216)
        Me.chkvraprint.Name = "chkvraprint"
        Me.chkvraprint.Size = New System.Drawing.Size(196, 20)
        Me.chkvraprint.TabIndex = 11
        Me.chkvraprint.Text = "Print Voucher after Saving"
        Me.chkvprintpreview.Location = New System.Drawing.Point(212, 216)
        Me.chkvprintpreview.Name = "chkvprintpreview"
        Me.chkvprintpreview.Size = New System.Drawing.Size(192, 20)
        Me.chkvprintpreview.TabIndex = 12
        Me.chkvprintpreview.Text = "Preview Voucher Print"
        Me.chksalesprint.Location = New System.Drawing.Point(12, 240)
        Me.chksalesprint.Name = "chksalesprint"
        Me.chksalesprint.Size = New System.Drawing.Size(196, 20)
        Me.chksalesprint.TabIndex = 13
        Me.chksalesprint.Text = "Print Bill after Saving"
        Me.chksprintpreview.Location = New System.Drawing.Point(212, 240)
        Me.chksprintpreview.Name = "chksprintpreview"
        Me.chksprintpreview.Size = New System.Drawing.Size(192, 20)
        Me.chksprintpreview.TabIndex = 14
        Me.chksprintpreview.Text = "Preview Bill Print"
        Me.btndefaultapply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btndefaultapply.Location = New System.Drawing.Point(316, 284)
        Me.btndefaultapply.Name = "btndefaultapply"
        Me.btndefaultapply.Size = New System.Drawing.Size(88, 22)
        Me.btndefaultapply.TabIndex = 15
        Me.btndefaultapply.Text = "&Apply"
        Me.Label15.Location = New System.Drawing.Point(12, 22)
        Me.Label15.Size = New System.Drawing.Size(100, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Receipt No"
        Me.txtreceiptno.Location = New System.Drawing.Point(112, 18)
        Me.txtreceiptno.Name = "txtreceiptno"
        Me.txtreceiptno.Size = New System.Drawing.Size(72, 20)
        Me.txtreceiptno.TabIndex = 1
        Me.Label16.Location = New System.Drawing.Point(12, 46)
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Payment No"
        Me.txtpaymentno.Location = New System.Drawing.Point(112, 42)
        Me.txtpaymentno.Name = "txtpaymentno"
        Me.txtpaymentno.Size = New System.Drawing.Size(72, 20)
        Me.txtpaymentno.TabIndex = 3
        Me.Label17.Location = New System.Drawing.Point(12, 70)
        Me.Label17.Size = New System.Drawing.Size(100, 16)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Journal No"
        Me.txtjournal.Location = New System.Drawing.Point(112, 66)
        Me.txtjournal.Name = "txtjournal"
        Me.txtjournal.Size = New System.Drawing.Size(72, 20)
        Me.txtjournal.TabIndex = 5
        Me.Label18.Location = New System.Drawing.Point(200, 22)
        Me.Label18.Size = New System.Drawing.Size(100, 16)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Sales Bill No"
        Me.txtsales_billno.Location = New System.Drawing.Point(304, 18)
        Me.txtsales_billno.Name = "txtsales_billno"
        Me.txtsales_billno.Size = New System.Drawing.Size(72, 20)
        Me.txtsales_billno.TabIndex = 7
        Me.Label19.Location = New System.Drawing.Point(200, 46)
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Sales Return No"
        Me.txtsales_ret_billno.Location = New System.Drawing.Point(304, 42)
        Me.txtsales_ret_billno.Name = "txtsales_ret_billno"
        Me.txtsales_ret_billno.Size = New System.Drawing.Size(72, 20)
        Me.txtsales_ret_billno.TabIndex = 9
        '
        'settings
        '
        Me.settings.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkstartup, Me.chkshow_in_startup_page, Me.btnsettingapply})
        Me.settings.Location = New System.Drawing.Point(4, 22)
        Me.settings.Name = "settings"
        Me.settings.Size = New System.Drawing.Size(416, 318)
        Me.settings.TabIndex = 3
        Me.settings.Text = "Settings"
        Me.chkstartup.Location = New System.Drawing.Point(12, 16)
        Me.chkstartup.Name = "chkstartup"
        Me.chkstartup.Size = New System.Drawing.Size(392, 20)
        Me.chkstartup.TabIndex = 0
        Me.chkstartup.Text = "Open this Company at Startup"
        Me.chkshow_in_startup_page.Location = New System.Drawing.Point(12, 40)
        Me.chkshow_in_startup_page.Name = "chkshow_in_startup_page"
        Me.chkshow_in_startup_page.Size = New System.Drawing.Size(392, 20)
        Me.chkshow_in_startup_page.TabIndex = 1
        Me.chkshow_in_startup_page.Text = "Hide this Company in the Startup Page"
        Me.btnsettingapply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsettingapply.Location = New System.Drawing.Point(316, 284)
        Me.btnsettingapply.Name = "btnsettingapply"
        Me.btnsettingapply.Size = New System.Drawing.Size(88, 22)
        Me.btnsettingapply.TabIndex = 2
        Me.btnsettingapply.Text = "&Apply"
        '
        'Security
        '
        Me.Security.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label25, Me.txtoldpassword, Me.Label26, Me.txtnewpassword, Me.Label27, Me.txtconfirmpassword, Me.btnpasswordapply})
        Me.Security.Location = New System.Drawing.Point(4, 22)
        Me.Security.Name = "Security"
        Me.Security.Size = New System.Drawing.Size(416, 318)
        Me.Security.TabIndex = 4
        Me.Security.Text = "Security"
        Me.Label25.Location = New System.Drawing.Point(12, 20)
        Me.Label25.Size = New System.Drawing.Size(112, 16)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Old Password"
        Me.txtoldpassword.Location = New System.Drawing.Point(128, 16)
        Me.txtoldpassword.MaxLength = 20
        Me.txtoldpassword.Name = "txtoldpassword"
        Me.txtoldpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtoldpassword.Size = New System.Drawing.Size(144, 20)
        Me.txtoldpassword.TabIndex = 1
        Me.Label26.Location = New System.Drawing.Point(12, 44)
        Me.Label26.Size = New System.Drawing.Size(112, 16)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "New Password"
        Me.txtnewpassword.Location = New System.Drawing.Point(128, 40)
        Me.txtnewpassword.MaxLength = 20
        Me.txtnewpassword.Name = "txtnewpassword"
        Me.txtnewpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtnewpassword.Size = New System.Drawing.Size(144, 20)
        Me.txtnewpassword.TabIndex = 3
        Me.Label27.Location = New System.Drawing.Point(12, 68)
        Me.Label27.Size = New System.Drawing.Size(112, 16)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Confirm Password"
        Me.txtconfirmpassword.Location = New System.Drawing.Point(128, 64)
        Me.txtconfirmpassword.MaxLength = 20
        Me.txtconfirmpassword.Name = "txtconfirmpassword"
        Me.txtconfirmpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtconfirmpassword.Size = New System.Drawing.Size(144, 20)
        Me.txtconfirmpassword.TabIndex = 5
        Me.btnpasswordapply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnpasswordapply.Location = New System.Drawing.Point(316, 284)
        Me.btnpasswordapply.Name = "btnpasswordapply"
        Me.btnpasswordapply.Size = New System.Drawing.Size(88, 22)
        Me.btnpasswordapply.TabIndex = 6
        Me.btnpasswordapply.Text = "&Apply"
        '
        'Backup
        '
        Me.Backup.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label28, Me.txtdirectory, Me.btnbackupbrowse, Me.Label29, Me.bkpfilename, Me.Label30, Me.rbkpbtn1, Me.rbkpbtn2, Me.rbkpbtn3, Me.chkautobkp, Me.chkcompresebkp, Me.chkcompanybackup, Me.Label31, Me.lbllstbackupdt, Me.btnbackup, Me.btnbkpapply})
        Me.Backup.Location = New System.Drawing.Point(4, 22)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(416, 318)
        Me.Backup.TabIndex = 5
        Me.Backup.Text = "Backup"
        Me.Label28.Location = New System.Drawing.Point(12, 20)
        Me.Label28.Size = New System.Drawing.Size(112, 16)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Backup Directory"
        Me.txtdirectory.Location = New System.Drawing.Point(128, 16)
        Me.txtdirectory.Name = "txtdirectory"
        Me.txtdirectory.Size = New System.Drawing.Size(240, 20)
        Me.txtdirectory.TabIndex = 1
        Me.btnbackupbrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbackupbrowse.Location = New System.Drawing.Point(372, 15)
        Me.btnbackupbrowse.Name = "btnbackupbrowse"
        Me.btnbackupbrowse.Size = New System.Drawing.Size(32, 22)
        Me.btnbackupbrowse.TabIndex = 2
        Me.btnbackupbrowse.Text = "..."
        Me.Label29.Location = New System.Drawing.Point(12, 44)
        Me.Label29.Size = New System.Drawing.Size(112, 16)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Backup File Name"
        Me.bkpfilename.Items.AddRange(New Object() {"Long Date with .bkp extention", "Company File Name"})
        Me.bkpfilename.Location = New System.Drawing.Point(128, 40)
        Me.bkpfilename.Name = "bkpfilename"
        Me.bkpfilename.Size = New System.Drawing.Size(240, 21)
        Me.bkpfilename.TabIndex = 4
        Me.Label30.Location = New System.Drawing.Point(12, 72)
        Me.Label30.Size = New System.Drawing.Size(112, 16)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "Frequency"
        Me.rbkpbtn1.Location = New System.Drawing.Point(128, 68)
        Me.rbkpbtn1.Name = "rbkpbtn1"
        Me.rbkpbtn1.Size = New System.Drawing.Size(72, 20)
        Me.rbkpbtn1.TabIndex = 6
        Me.rbkpbtn1.Text = "Daily"
        Me.rbkpbtn2.Location = New System.Drawing.Point(204, 68)
        Me.rbkpbtn2.Name = "rbkpbtn2"
        Me.rbkpbtn2.Size = New System.Drawing.Size(72, 20)
        Me.rbkpbtn2.TabIndex = 7
        Me.rbkpbtn2.Text = "Weekly"
        Me.rbkpbtn3.Location = New System.Drawing.Point(280, 68)
        Me.rbkpbtn3.Name = "rbkpbtn3"
        Me.rbkpbtn3.Size = New System.Drawing.Size(96, 20)
        Me.rbkpbtn3.TabIndex = 8
        Me.rbkpbtn3.Text = "Fortnightly"
        Me.chkautobkp.Location = New System.Drawing.Point(12, 96)
        Me.chkautobkp.Name = "chkautobkp"
        Me.chkautobkp.Size = New System.Drawing.Size(392, 20)
        Me.chkautobkp.TabIndex = 9
        Me.chkautobkp.Text = "Automatic Backup"
        Me.chkcompresebkp.Location = New System.Drawing.Point(12, 120)
        Me.chkcompresebkp.Name = "chkcompresebkp"
        Me.chkcompresebkp.Size = New System.Drawing.Size(392, 20)
        Me.chkcompresebkp.TabIndex = 10
        Me.chkcompresebkp.Text = "Compress Backup"
        Me.chkcompanybackup.Location = New System.Drawing.Point(12, 144)
        Me.chkcompanybackup.Name = "chkcompanybackup"
        Me.chkcompanybackup.Size = New System.Drawing.Size(392, 20)
        Me.chkcompanybackup.TabIndex = 11
        Me.chkcompanybackup.Text = "Backup before Opening the Company"
        Me.Label31.Location = New System.Drawing.Point(12, 176)
        Me.Label31.Size = New System.Drawing.Size(112, 16)
        Me.Label31.TabIndex = 12
        Me.Label31.Text = "Last Backup"
        Me.lbllstbackupdt.Location = New System.Drawing.Point(128, 176)
        Me.lbllstbackupdt.Name = "lbllstbackupdt"
        Me.lbllstbackupdt.Size = New System.Drawing.Size(276, 16)
        Me.lbllstbackupdt.TabIndex = 13
        Me.btnbackup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbackup.Location = New System.Drawing.Point(12, 284)
        Me.btnbackup.Name = "btnbackup"
        Me.btnbackup.Size = New System.Drawing.Size(100, 22)
        Me.btnbackup.TabIndex = 14
        Me.btnbackup.Text = "Backup &Now"
        Me.btnbkpapply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnbkpapply.Location = New System.Drawing.Point(316, 284)
        Me.btnbkpapply.Name = "btnbkpapply"
        Me.btnbkpapply.Size = New System.Drawing.Size(88, 22)
        Me.btnbkpapply.TabIndex = 15
        Me.btnbkpapply.Text = "&Apply"
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btncancel.Location = New System.Drawing.Point(344, 360)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(88, 22)
        Me.btncancel.TabIndex = 1
        Me.btncancel.Text = "&Close"
        '
        'frmproperty
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(440, 390)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btncancel, Me.TabControl})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmproperty"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Properties"
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
