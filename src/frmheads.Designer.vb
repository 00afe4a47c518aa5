Partial Class frmheads
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbunder As System.Windows.Forms.ComboBox
    Friend WithEvents txtalias As System.Windows.Forms.TextBox
    Friend WithEvents txttin_no As System.Windows.Forms.TextBox
    Friend WithEvents txtadd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtadd2 As System.Windows.Forms.TextBox
    Friend WithEvents chkinterstate As System.Windows.Forms.CheckBox
    Friend WithEvents chkbill_by_bill_bal As System.Windows.Forms.CheckBox
    Friend WithEvents lblcreditbal As System.Windows.Forms.Label
    Friend WithEvents txtadd1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcreditbal As System.Windows.Forms.TextBox
    Friend WithEvents chkinterest As System.Windows.Forms.CheckBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtob As System.Windows.Forms.TextBox
    Friend WithEvents lblob As System.Windows.Forms.Label
    Friend WithEvents lblemail As System.Windows.Forms.Label
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents txthead As System.Windows.Forms.TextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents txtphone As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbob As System.Windows.Forms.ComboBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblunder As System.Windows.Forms.Label
    Friend WithEvents lblpname As System.Windows.Forms.Label
    Friend WithEvents lbladd As System.Windows.Forms.Label
    Friend WithEvents lblcst As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblname = New System.Windows.Forms.Label
        Me.txthead = New System.Windows.Forms.TextBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnexit = New System.Windows.Forms.Button
        Me.lblob = New System.Windows.Forms.Label
        Me.txtob = New System.Windows.Forms.TextBox
        Me.cmbob = New System.Windows.Forms.ComboBox
        Me.txtname = New System.Windows.Forms.TextBox
        Me.lblpname = New System.Windows.Forms.Label
        Me.txtadd1 = New System.Windows.Forms.TextBox
        Me.lbladd = New System.Windows.Forms.Label
        Me.txtadd2 = New System.Windows.Forms.TextBox
        Me.txtadd3 = New System.Windows.Forms.TextBox
        Me.txttin_no = New System.Windows.Forms.TextBox
        Me.lblcst = New System.Windows.Forms.Label
        Me.lblunder = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.lblemail = New System.Windows.Forms.Label
        Me.txtphone = New System.Windows.Forms.TextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.cmbunder = New System.Windows.Forms.ComboBox
        Me.chkbill_by_bill_bal = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtalias = New System.Windows.Forms.TextBox
        Me.chkinterstate = New System.Windows.Forms.CheckBox
        Me.lblcreditbal = New System.Windows.Forms.Label
        Me.txtcreditbal = New System.Windows.Forms.TextBox
        Me.chkinterest = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Location = New System.Drawing.Point(20, 7)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(31, 13)
        Me.lblname.TabIndex = 0
        Me.lblname.Text = "&Head"
        '
        'txthead
        '
        Me.txthead.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txthead.Location = New System.Drawing.Point(63, 3)
        Me.txthead.MaxLength = 90
        Me.txthead.Name = "txthead"
        Me.txthead.Size = New System.Drawing.Size(328, 23)
        Me.txthead.TabIndex = 1
        Me.txthead.Text = ""
        '
        'btnsave
        '
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnsave.Location = New System.Drawing.Point(128, 328)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.TabIndex = 23
        Me.btnsave.Text = "&Save"
        Me.ToolTip1.SetToolTip(Me.btnsave, "Save Ledger")
        '
        'btnexit
        '
        Me.btnexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexit.Location = New System.Drawing.Point(208, 328)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.TabIndex = 24
        Me.btnexit.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.btnexit, "Close Form")
        '
        'lblob
        '
        Me.lblob.AutoSize = True
        Me.lblob.Location = New System.Drawing.Point(32, 83)
        Me.lblob.Name = "lblob"
        Me.lblob.Size = New System.Drawing.Size(19, 13)
        Me.lblob.TabIndex = 6
        Me.lblob.Text = "Ob"
        '
        'txtob
        '
        Me.txtob.AutoSize = False
        Me.txtob.Location = New System.Drawing.Point(64, 80)
        Me.txtob.Name = "txtob"
        Me.txtob.Size = New System.Drawing.Size(104, 21)
        Me.txtob.TabIndex = 7
        Me.txtob.Text = ""
        '
        'cmbob
        '
        Me.cmbob.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbob.Items.AddRange(New Object() {"CR", "DB"})
        Me.cmbob.Location = New System.Drawing.Point(168, 80)
        Me.cmbob.Name = "cmbob"
        Me.cmbob.Size = New System.Drawing.Size(48, 21)
        Me.cmbob.TabIndex = 8
        '
        'txtname
        '
        Me.txtname.Enabled = False
        Me.txtname.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtname.Location = New System.Drawing.Point(64, 168)
        Me.txtname.MaxLength = 100
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(328, 23)
        Me.txtname.TabIndex = 10
        Me.txtname.Text = ""
        '
        'lblpname
        '
        Me.lblpname.AutoSize = True
        Me.lblpname.Location = New System.Drawing.Point(16, 168)
        Me.lblpname.Name = "lblpname"
        Me.lblpname.Size = New System.Drawing.Size(34, 13)
        Me.lblpname.TabIndex = 9
        Me.lblpname.Text = "&Name"
        '
        'txtadd1
        '
        Me.txtadd1.Enabled = False
        Me.txtadd1.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd1.Location = New System.Drawing.Point(64, 192)
        Me.txtadd1.MaxLength = 80
        Me.txtadd1.Name = "txtadd1"
        Me.txtadd1.Size = New System.Drawing.Size(328, 23)
        Me.txtadd1.TabIndex = 12
        Me.txtadd1.Text = ""
        '
        'lbladd
        '
        Me.lbladd.AutoSize = True
        Me.lbladd.Location = New System.Drawing.Point(4, 200)
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(46, 13)
        Me.lbladd.TabIndex = 11
        Me.lbladd.Text = "Address"
        '
        'txtadd2
        '
        Me.txtadd2.Enabled = False
        Me.txtadd2.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd2.Location = New System.Drawing.Point(64, 216)
        Me.txtadd2.MaxLength = 80
        Me.txtadd2.Name = "txtadd2"
        Me.txtadd2.Size = New System.Drawing.Size(328, 23)
        Me.txtadd2.TabIndex = 13
        Me.txtadd2.Text = ""
        '
        'txtadd3
        '
        Me.txtadd3.Enabled = False
        Me.txtadd3.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtadd3.Location = New System.Drawing.Point(64, 240)
        Me.txtadd3.MaxLength = 80
        Me.txtadd3.Name = "txtadd3"
        Me.txtadd3.Size = New System.Drawing.Size(328, 23)
        Me.txtadd3.TabIndex = 14
        Me.txtadd3.Text = ""
        '
        'txttin_no
        '
        Me.txttin_no.Enabled = False
        Me.txttin_no.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttin_no.Location = New System.Drawing.Point(256, 264)
        Me.txttin_no.MaxLength = 15
        Me.txttin_no.Name = "txttin_no"
        Me.txttin_no.Size = New System.Drawing.Size(136, 23)
        Me.txttin_no.TabIndex = 18
        Me.txttin_no.Text = ""
        '
        'lblcst
        '
        Me.lblcst.AutoSize = True
        Me.lblcst.Location = New System.Drawing.Point(216, 272)
        Me.lblcst.Name = "lblcst"
        Me.lblcst.Size = New System.Drawing.Size(41, 13)
        Me.lblcst.TabIndex = 17
        Me.lblcst.Text = "Tin No."
        '
        'lblunder
        '
        Me.lblunder.AutoSize = True
        Me.lblunder.Location = New System.Drawing.Point(16, 61)
        Me.lblunder.Name = "lblunder"
        Me.lblunder.Size = New System.Drawing.Size(35, 13)
        Me.lblunder.TabIndex = 4
        Me.lblunder.Text = "Under"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(0, 152)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(408, 3)
        Me.Label2.TabIndex = 28
        '
        'txtemail
        '
        Me.txtemail.Enabled = False
        Me.txtemail.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemail.Location = New System.Drawing.Point(64, 288)
        Me.txtemail.MaxLength = 30
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(136, 23)
        Me.txtemail.TabIndex = 20
        Me.txtemail.Text = ""
        '
        'lblemail
        '
        Me.lblemail.AutoSize = True
        Me.lblemail.Location = New System.Drawing.Point(17, 296)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(33, 13)
        Me.lblemail.TabIndex = 19
        Me.lblemail.Text = "Email"
        '
        'txtphone
        '
        Me.txtphone.Enabled = False
        Me.txtphone.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtphone.Location = New System.Drawing.Point(64, 264)
        Me.txtphone.MaxLength = 15
        Me.txtphone.Name = "txtphone"
        Me.txtphone.Size = New System.Drawing.Size(136, 23)
        Me.txtphone.TabIndex = 16
        Me.txtphone.Text = ""
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Location = New System.Drawing.Point(13, 264)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(37, 13)
        Me.lblPhone.TabIndex = 15
        Me.lblPhone.Text = "Phone"
        '
        'cmbunder
        '
        Me.cmbunder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbunder.Location = New System.Drawing.Point(64, 56)
        Me.cmbunder.Name = "cmbunder"
        Me.cmbunder.Size = New System.Drawing.Size(152, 21)
        Me.cmbunder.Sorted = True
        Me.cmbunder.TabIndex = 5
        '
        'chkbill_by_bill_bal
        '
        Me.chkbill_by_bill_bal.Enabled = False
        Me.chkbill_by_bill_bal.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkbill_by_bill_bal.Location = New System.Drawing.Point(64, 104)
        Me.chkbill_by_bill_bal.Name = "chkbill_by_bill_bal"
        Me.chkbill_by_bill_bal.Size = New System.Drawing.Size(152, 24)
        Me.chkbill_by_bill_bal.TabIndex = 0
        Me.chkbill_by_bill_bal.Text = "Maintain balance bill-by-bill"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(0, 320)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(408, 3)
        Me.Label1.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "&Alias"
        '
        'txtalias
        '
        Me.txtalias.Font = New System.Drawing.Font("Bookman Old Style", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtalias.Location = New System.Drawing.Point(64, 29)
        Me.txtalias.MaxLength = 90
        Me.txtalias.Name = "txtalias"
        Me.txtalias.Size = New System.Drawing.Size(328, 23)
        Me.txtalias.TabIndex = 3
        Me.txtalias.Text = ""
        '
        'chkinterstate
        '
        Me.chkinterstate.Enabled = False
        Me.chkinterstate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkinterstate.Location = New System.Drawing.Point(256, 288)
        Me.chkinterstate.Name = "chkinterstate"
        Me.chkinterstate.TabIndex = 30
        Me.chkinterstate.Text = "InterState Party"
        '
        'lblcreditbal
        '
        Me.lblcreditbal.Enabled = False
        Me.lblcreditbal.Location = New System.Drawing.Point(232, 108)
        Me.lblcreditbal.Name = "lblcreditbal"
        Me.lblcreditbal.Size = New System.Drawing.Size(120, 16)
        Me.lblcreditbal.TabIndex = 31
        Me.lblcreditbal.Text = "Default Credit Period :"
        '
        'txtcreditbal
        '
        Me.txtcreditbal.Enabled = False
        Me.txtcreditbal.Location = New System.Drawing.Point(339, 106)
        Me.txtcreditbal.Name = "txtcreditbal"
        Me.txtcreditbal.Size = New System.Drawing.Size(32, 20)
        Me.txtcreditbal.TabIndex = 32
        Me.txtcreditbal.Text = ""
        '
        'chkinterest
        '
        Me.chkinterest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkinterest.Location = New System.Drawing.Point(64, 128)
        Me.chkinterest.Name = "chkinterest"
        Me.chkinterest.Size = New System.Drawing.Size(152, 24)
        Me.chkinterest.TabIndex = 33
        Me.chkinterest.Text = "Activate Interest Calculation"
        '
        'frmheads
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnexit
        Me.ClientSize = New System.Drawing.Size(410, 352)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkinterest, Me.txtcreditbal, Me.lblcreditbal, Me.chkinterstate, Me.Label3, Me.txtalias, Me.chkbill_by_bill_bal, Me.cmbunder, Me.txtemail, Me.lblemail, Me.lblPhone, Me.lblunder, Me.lbladd, Me.lblpname, Me.lblob, Me.lblname, Me.txtphone, Me.txttin_no, Me.txtadd3, Me.txtadd2, Me.txtadd1, Me.txtname, Me.cmbob, Me.txtob, Me.btnexit, Me.btnsave, Me.txthead, Me.Label2, Me.Label1, Me.lblcst})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmheads"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ledger Entry"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
