<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem_details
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
        Me.lblname = New System.Windows.Forms.Label()
        Me.editname = New System.Windows.Forms.TextBox()
        Me.lblgroup = New System.Windows.Forms.Label()
        Me.cmbgroup = New System.Windows.Forms.ComboBox()
        Me.lblunit = New System.Windows.Forms.Label()
        Me.cmbunit = New System.Windows.Forms.ComboBox()
        Me.lblmrp = New System.Windows.Forms.Label()
        Me.txtmrp = New System.Windows.Forms.TextBox()
        Me.lblrate = New System.Windows.Forms.Label()
        Me.txtselling_rate = New System.Windows.Forms.TextBox()
        Me.lblmrpdisc = New System.Windows.Forms.Label()
        Me.txtmrp_discount = New System.Windows.Forms.TextBox()
        Me.lbldisc = New System.Windows.Forms.Label()
        Me.txtdiscount = New System.Windows.Forms.TextBox()
        Me.lblvat = New System.Windows.Forms.Label()
        Me.txtvat = New System.Windows.Forms.TextBox()
        Me.lblvathead = New System.Windows.Forms.Label()
        Me.cmbvat_head = New System.Windows.Forms.ComboBox()
        Me.lblreorder = New System.Windows.Forms.Label()
        Me.txtreorder = New System.Windows.Forms.TextBox()
        Me.lblstock = New System.Windows.Forms.Label()
        Me.txtstock_value = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.lstview = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lblname
        '
        Me.lblname.Location = New System.Drawing.Point(16, 10)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(100, 16)
        Me.lblname.TabIndex = 0
        Me.lblname.Text = "&Name"
        '
        'editname
        '
        Me.editname.Location = New System.Drawing.Point(120, 8)
        Me.editname.MaxLength = 90
        Me.editname.Name = "editname"
        Me.editname.Size = New System.Drawing.Size(232, 20)
        Me.editname.TabIndex = 1
        '
        'lblgroup
        '
        Me.lblgroup.Location = New System.Drawing.Point(16, 38)
        Me.lblgroup.Name = "lblgroup"
        Me.lblgroup.Size = New System.Drawing.Size(100, 16)
        Me.lblgroup.TabIndex = 2
        Me.lblgroup.Text = "&Group"
        '
        'cmbgroup
        '
        Me.cmbgroup.Location = New System.Drawing.Point(120, 36)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(232, 21)
        Me.cmbgroup.TabIndex = 3
        '
        'lblunit
        '
        Me.lblunit.Location = New System.Drawing.Point(16, 66)
        Me.lblunit.Name = "lblunit"
        Me.lblunit.Size = New System.Drawing.Size(100, 16)
        Me.lblunit.TabIndex = 4
        Me.lblunit.Text = "&Unit"
        '
        'cmbunit
        '
        Me.cmbunit.Location = New System.Drawing.Point(120, 64)
        Me.cmbunit.Name = "cmbunit"
        Me.cmbunit.Size = New System.Drawing.Size(232, 21)
        Me.cmbunit.TabIndex = 5
        '
        'lblmrp
        '
        Me.lblmrp.Location = New System.Drawing.Point(16, 94)
        Me.lblmrp.Name = "lblmrp"
        Me.lblmrp.Size = New System.Drawing.Size(100, 16)
        Me.lblmrp.TabIndex = 6
        Me.lblmrp.Text = "M.R.P."
        '
        'txtmrp
        '
        Me.txtmrp.Location = New System.Drawing.Point(120, 92)
        Me.txtmrp.MaxLength = 12
        Me.txtmrp.Name = "txtmrp"
        Me.txtmrp.Size = New System.Drawing.Size(120, 20)
        Me.txtmrp.TabIndex = 7
        '
        'lblrate
        '
        Me.lblrate.Location = New System.Drawing.Point(16, 122)
        Me.lblrate.Name = "lblrate"
        Me.lblrate.Size = New System.Drawing.Size(100, 16)
        Me.lblrate.TabIndex = 8
        Me.lblrate.Text = "Selling Rate"
        '
        'txtselling_rate
        '
        Me.txtselling_rate.Location = New System.Drawing.Point(120, 120)
        Me.txtselling_rate.MaxLength = 12
        Me.txtselling_rate.Name = "txtselling_rate"
        Me.txtselling_rate.Size = New System.Drawing.Size(120, 20)
        Me.txtselling_rate.TabIndex = 9
        '
        'lblmrpdisc
        '
        Me.lblmrpdisc.Location = New System.Drawing.Point(16, 150)
        Me.lblmrpdisc.Name = "lblmrpdisc"
        Me.lblmrpdisc.Size = New System.Drawing.Size(100, 16)
        Me.lblmrpdisc.TabIndex = 10
        Me.lblmrpdisc.Text = "MRP Discount"
        '
        'txtmrp_discount
        '
        Me.txtmrp_discount.Location = New System.Drawing.Point(120, 148)
        Me.txtmrp_discount.MaxLength = 12
        Me.txtmrp_discount.Name = "txtmrp_discount"
        Me.txtmrp_discount.Size = New System.Drawing.Size(120, 20)
        Me.txtmrp_discount.TabIndex = 11
        '
        'lbldisc
        '
        Me.lbldisc.Location = New System.Drawing.Point(16, 178)
        Me.lbldisc.Name = "lbldisc"
        Me.lbldisc.Size = New System.Drawing.Size(100, 16)
        Me.lbldisc.TabIndex = 12
        Me.lbldisc.Text = "Discount"
        '
        'txtdiscount
        '
        Me.txtdiscount.Location = New System.Drawing.Point(120, 176)
        Me.txtdiscount.MaxLength = 12
        Me.txtdiscount.Name = "txtdiscount"
        Me.txtdiscount.Size = New System.Drawing.Size(120, 20)
        Me.txtdiscount.TabIndex = 13
        '
        'lblvat
        '
        Me.lblvat.Location = New System.Drawing.Point(16, 206)
        Me.lblvat.Name = "lblvat"
        Me.lblvat.Size = New System.Drawing.Size(100, 16)
        Me.lblvat.TabIndex = 14
        Me.lblvat.Text = "VAT %"
        '
        'txtvat
        '
        Me.txtvat.Location = New System.Drawing.Point(120, 204)
        Me.txtvat.MaxLength = 6
        Me.txtvat.Name = "txtvat"
        Me.txtvat.Size = New System.Drawing.Size(120, 20)
        Me.txtvat.TabIndex = 15
        '
        'lblvathead
        '
        Me.lblvathead.Location = New System.Drawing.Point(16, 234)
        Me.lblvathead.Name = "lblvathead"
        Me.lblvathead.Size = New System.Drawing.Size(100, 16)
        Me.lblvathead.TabIndex = 16
        Me.lblvathead.Text = "VAT Ledger"
        '
        'cmbvat_head
        '
        Me.cmbvat_head.Location = New System.Drawing.Point(120, 232)
        Me.cmbvat_head.Name = "cmbvat_head"
        Me.cmbvat_head.Size = New System.Drawing.Size(232, 21)
        Me.cmbvat_head.TabIndex = 17
        '
        'lblreorder
        '
        Me.lblreorder.Location = New System.Drawing.Point(16, 262)
        Me.lblreorder.Name = "lblreorder"
        Me.lblreorder.Size = New System.Drawing.Size(100, 16)
        Me.lblreorder.TabIndex = 18
        Me.lblreorder.Text = "Minimum Qty"
        '
        'txtreorder
        '
        Me.txtreorder.Location = New System.Drawing.Point(120, 260)
        Me.txtreorder.MaxLength = 12
        Me.txtreorder.Name = "txtreorder"
        Me.txtreorder.Size = New System.Drawing.Size(120, 20)
        Me.txtreorder.TabIndex = 19
        '
        'lblstock
        '
        Me.lblstock.Location = New System.Drawing.Point(16, 290)
        Me.lblstock.Name = "lblstock"
        Me.lblstock.Size = New System.Drawing.Size(100, 16)
        Me.lblstock.TabIndex = 20
        Me.lblstock.Text = "Opening Value"
        '
        'txtstock_value
        '
        Me.txtstock_value.Location = New System.Drawing.Point(120, 288)
        Me.txtstock_value.MaxLength = 12
        Me.txtstock_value.Name = "txtstock_value"
        Me.txtstock_value.Size = New System.Drawing.Size(120, 20)
        Me.txtstock_value.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(0, 348)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(562, 2)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(123, 356)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnAdd.TabIndex = 22
        Me.btnAdd.Text = "&New"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(203, 356)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 24)
        Me.btnDelete.TabIndex = 23
        Me.btnDelete.Text = "&Delete"
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(283, 356)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 24)
        Me.btnsave.TabIndex = 24
        Me.btnsave.Text = "&Save"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(363, 356)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 24)
        Me.btnclose.TabIndex = 25
        Me.btnclose.Text = "&Close"
        '
        'lstview
        '
        Me.lstview.Location = New System.Drawing.Point(360, 8)
        Me.lstview.Name = "lstview"
        Me.lstview.Size = New System.Drawing.Size(192, 332)
        Me.lstview.Sorted = True
        Me.lstview.TabIndex = 26
        '
        'frmItem_details
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(562, 388)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblname, Me.editname, Me.lblgroup, Me.cmbgroup, Me.lblunit, Me.cmbunit, Me.lblmrp, Me.txtmrp, Me.lblrate, Me.txtselling_rate, Me.lblmrpdisc, Me.txtmrp_discount, Me.lbldisc, Me.txtdiscount, Me.lblvat, Me.txtvat, Me.lblvathead, Me.cmbvat_head, Me.lblreorder, Me.txtreorder, Me.lblstock, Me.txtstock_value, Me.Label10, Me.btnAdd, Me.btnDelete, Me.btnsave, Me.btnclose, Me.lstview})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItem_details"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Details"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents editname As System.Windows.Forms.TextBox
    Friend WithEvents lblgroup As System.Windows.Forms.Label
    Friend WithEvents cmbgroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblunit As System.Windows.Forms.Label
    Friend WithEvents cmbunit As System.Windows.Forms.ComboBox
    Friend WithEvents lblmrp As System.Windows.Forms.Label
    Friend WithEvents txtmrp As System.Windows.Forms.TextBox
    Friend WithEvents lblrate As System.Windows.Forms.Label
    Friend WithEvents txtselling_rate As System.Windows.Forms.TextBox
    Friend WithEvents lblmrpdisc As System.Windows.Forms.Label
    Friend WithEvents txtmrp_discount As System.Windows.Forms.TextBox
    Friend WithEvents lbldisc As System.Windows.Forms.Label
    Friend WithEvents txtdiscount As System.Windows.Forms.TextBox
    Friend WithEvents lblvat As System.Windows.Forms.Label
    Friend WithEvents txtvat As System.Windows.Forms.TextBox
    Friend WithEvents lblvathead As System.Windows.Forms.Label
    Friend WithEvents cmbvat_head As System.Windows.Forms.ComboBox
    Friend WithEvents lblreorder As System.Windows.Forms.Label
    Friend WithEvents txtreorder As System.Windows.Forms.TextBox
    Friend WithEvents lblstock As System.Windows.Forms.Label
    Friend WithEvents txtstock_value As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents lstview As System.Windows.Forms.ListBox
End Class
