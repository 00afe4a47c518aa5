<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItem_groups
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
        Me.lblType = New System.Windows.Forms.Label()
        Me.editname = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.lstview = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtclassification = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbunder = New System.Windows.Forms.ComboBox()
        Me.cmbsales = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbsales_ret = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbpurchase_ret = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbpurchase = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.cmbstock = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkexpiredt = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lblType
        '
        Me.lblType.Location = New System.Drawing.Point(16, 8)
        Me.lblType.Name = "lblType"
        Me.lblType.TabIndex = 0
        Me.lblType.Text = "&Name"
        '
        'editname
        '
        Me.editname.Location = New System.Drawing.Point(120, 9)
        Me.editname.MaxLength = 90
        Me.editname.Name = "editname"
        Me.editname.Size = New System.Drawing.Size(232, 20)
        Me.editname.TabIndex = 1
        Me.editname.Text = ""
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(123, 384)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 24)
        Me.btnAdd.TabIndex = 16
        Me.btnAdd.Text = "&New"
        '
        'btnDelete
        '
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(203, 384)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 24)
        Me.btnDelete.TabIndex = 17
        Me.btnDelete.Text = "&Delete"
        '
        'btnsave
        '
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsave.Location = New System.Drawing.Point(283, 384)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 24)
        Me.btnsave.TabIndex = 10
        Me.btnsave.Text = "&Save"
        '
        'lstview
        '
        Me.lstview.Location = New System.Drawing.Point(360, 8)
        Me.lstview.Name = "lstview"
        Me.lstview.Size = New System.Drawing.Size(192, 355)
        Me.lstview.Sorted = True
        Me.lstview.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Classification"
        '
        'txtclassification
        '
        Me.txtclassification.Location = New System.Drawing.Point(120, 40)
        Me.txtclassification.MaxLength = 50
        Me.txtclassification.Name = "txtclassification"
        Me.txtclassification.Size = New System.Drawing.Size(232, 20)
        Me.txtclassification.TabIndex = 3
        Me.txtclassification.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Under"
        '
        'cmbunder
        '
        Me.cmbunder.Location = New System.Drawing.Point(120, 72)
        Me.cmbunder.Name = "cmbunder"
        Me.cmbunder.Size = New System.Drawing.Size(232, 21)
        Me.cmbunder.TabIndex = 4
        '
        'cmbsales
        '
        Me.cmbsales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsales.Location = New System.Drawing.Point(120, 105)
        Me.cmbsales.Name = "cmbsales"
        Me.cmbsales.Size = New System.Drawing.Size(232, 21)
        Me.cmbsales.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Sales Ledger"
        '
        'cmbsales_ret
        '
        Me.cmbsales_ret.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsales_ret.Location = New System.Drawing.Point(120, 136)
        Me.cmbsales_ret.Name = "cmbsales_ret"
        Me.cmbsales_ret.Size = New System.Drawing.Size(232, 21)
        Me.cmbsales_ret.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Sales Return"
        '
        'cmbpurchase_ret
        '
        Me.cmbpurchase_ret.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpurchase_ret.Location = New System.Drawing.Point(120, 200)
        Me.cmbpurchase_ret.Name = "cmbpurchase_ret"
        Me.cmbpurchase_ret.Size = New System.Drawing.Size(232, 21)
        Me.cmbpurchase_ret.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 30)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Purchase Return"
        '
        'cmbpurchase
        '
        Me.cmbpurchase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpurchase.Location = New System.Drawing.Point(120, 168)
        Me.cmbpurchase.Name = "cmbpurchase"
        Me.cmbpurchase.Size = New System.Drawing.Size(232, 21)
        Me.cmbpurchase.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 30)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Purchase Ledger"
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(-24, 376)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(624, 2)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Label10"
        '
        'btnclose
        '
        Me.btnclose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnclose.Location = New System.Drawing.Point(364, 384)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 24)
        Me.btnclose.TabIndex = 18
        Me.btnclose.Text = "&Close"
        '
        'cmbstock
        '
        Me.cmbstock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstock.Items.AddRange(New Object() {"Batch", "None", "Quantity"})
        Me.cmbstock.Location = New System.Drawing.Point(120, 232)
        Me.cmbstock.Name = "cmbstock"
        Me.cmbstock.Size = New System.Drawing.Size(232, 21)
        Me.cmbstock.Sorted = True
        Me.cmbstock.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 232)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Stock Handle by"
        '
        'chkexpiredt
        '
        Me.chkexpiredt.Location = New System.Drawing.Point(120, 264)
        Me.chkexpiredt.Name = "chkexpiredt"
        Me.chkexpiredt.Size = New System.Drawing.Size(224, 24)
        Me.chkexpiredt.TabIndex = 38
        Me.chkexpiredt.Text = "Show Expire Date in Bill"
        '
        'frmItem_groups
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(562, 416)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkexpiredt, Me.cmbstock, Me.Label11, Me.btnclose, Me.Label10, Me.cmbpurchase_ret, Me.Label5, Me.cmbpurchase, Me.Label6, Me.cmbsales_ret, Me.Label4, Me.cmbsales, Me.Label3, Me.cmbunder, Me.Label2, Me.Label1, Me.txtclassification, Me.lstview, Me.btnsave, Me.lblType, Me.editname, Me.btnAdd, Me.btnDelete})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItem_groups"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Group Details"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents lstview As System.Windows.Forms.ListBox
    Friend WithEvents chkexpiredt As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbstock As System.Windows.Forms.ComboBox
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents cmbpurchase As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpurchase_ret As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents cmbsales_ret As System.Windows.Forms.ComboBox
    Friend WithEvents editname As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbunder As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsales As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtclassification As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
