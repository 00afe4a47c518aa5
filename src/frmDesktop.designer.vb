<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesktop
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
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.MainMenu1 = New System.Windows.Forms.MainMenu
      Me.Menufile = New System.Windows.Forms.MenuItem
      Me.Menuopen = New System.Windows.Forms.MenuItem
      Me.Menuproperty = New System.Windows.Forms.MenuItem
      Me.MenuItem2 = New System.Windows.Forms.MenuItem
      Me.lbltophead = New System.Windows.Forms.Label
      Me.pnldetails = New System.Windows.Forms.Panel
      Me.Panel2 = New System.Windows.Forms.Panel
      Me.lblver = New System.Windows.Forms.Label
      Me.lblsoftwarename = New System.Windows.Forms.Label
      Me.lbltrialver = New System.Windows.Forms.LinkLabel
      Me.Label2 = New System.Windows.Forms.Label
      Me.Panel1 = New System.Windows.Forms.Panel
      Me.Label7 = New System.Windows.Forms.Label
      Me.Button1 = New System.Windows.Forms.Button
      Me.lblstyle = New System.Windows.Forms.Label
      Me.GroupBox1 = New System.Windows.Forms.GroupBox
      Me.lbltoday = New System.Windows.Forms.Label
      Me.btnlogin_date = New System.Windows.Forms.Button
      Me.Label3 = New System.Windows.Forms.Label
      Me.lblperiod = New System.Windows.Forms.Label
      Me.Label5 = New System.Windows.Forms.Label
      Me.lbllentrydate = New System.Windows.Forms.Label
      Me.Label1 = New System.Windows.Forms.Label
      Me.lblcompany = New System.Windows.Forms.Label
      Me.Label6 = New System.Windows.Forms.Label
      Me.pnldetails.SuspendLayout()
      Me.Panel2.SuspendLayout()
      Me.Panel1.SuspendLayout()
      Me.GroupBox1.SuspendLayout()
      Me.SuspendLayout()
      '
      'MainMenu1
      '
      Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile})
      '
      'Menufile
      '
      Me.Menufile.Index = 0
      Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuopen, Me.Menuproperty, Me.MenuItem2})
      Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
      Me.Menufile.Text = "File"
      '
      'Menuopen
      '
      Me.Menuopen.Index = 0
      Me.Menuopen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
      Me.Menuopen.Text = "Open Company"
      '
      'Menuproperty
      '
      Me.Menuproperty.Index = 1
      Me.Menuproperty.MergeType = System.Windows.Forms.MenuMerge.MergeItems
      Me.Menuproperty.Shortcut = System.Windows.Forms.Shortcut.CtrlP
      Me.Menuproperty.Text = "Settings"
      '
      'MenuItem2
      '
      Me.MenuItem2.Index = 2
      Me.MenuItem2.MergeOrder = 2
      Me.MenuItem2.Text = "-"
      '
      'lbltophead
      '
      Me.lbltophead.BackColor = System.Drawing.Color.SkyBlue
      Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
      Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbltophead.Name = "lbltophead"
      Me.lbltophead.Size = New System.Drawing.Size(746, 16)
      Me.lbltophead.TabIndex = 19
      Me.lbltophead.Text = "Value Plus Home."
      '
      'pnldetails
      '
      Me.pnldetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.pnldetails.BackColor = System.Drawing.Color.WhiteSmoke
      Me.pnldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel2, Me.Label2, Me.Panel1, Me.Label1, Me.lblcompany, Me.Label6})
      Me.pnldetails.Location = New System.Drawing.Point(0, 16)
      Me.pnldetails.Name = "pnldetails"
      Me.pnldetails.Size = New System.Drawing.Size(744, 384)
      Me.pnldetails.TabIndex = 20
      '
      'Panel2
      '
      Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblver, Me.lblsoftwarename, Me.lbltrialver})
      Me.Panel2.Location = New System.Drawing.Point(568, 296)
      Me.Panel2.Name = "Panel2"
      Me.Panel2.Size = New System.Drawing.Size(168, 72)
      Me.Panel2.TabIndex = 26
      '
      'lblver
      '
      Me.lblver.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblver.ForeColor = System.Drawing.Color.Black
      Me.lblver.Location = New System.Drawing.Point(40, 32)
      Me.lblver.Name = "lblver"
      Me.lblver.Size = New System.Drawing.Size(144, 13)
      Me.lblver.TabIndex = 21
      Me.lblver.Text = "Ver 2.0 Release 5"
      '
      'lblsoftwarename
      '
      Me.lblsoftwarename.AutoSize = True
      Me.lblsoftwarename.CausesValidation = False
      Me.lblsoftwarename.Font = New System.Drawing.Font("Bookman Old Style", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblsoftwarename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.lblsoftwarename.Location = New System.Drawing.Point(8, 8)
      Me.lblsoftwarename.Name = "lblsoftwarename"
      Me.lblsoftwarename.Size = New System.Drawing.Size(115, 23)
      Me.lblsoftwarename.TabIndex = 20
      Me.lblsoftwarename.Text = "Value Plus"
      '
      'lbltrialver
      '
      Me.lbltrialver.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.lbltrialver.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbltrialver.ForeColor = System.Drawing.Color.Red
      Me.lbltrialver.LinkColor = System.Drawing.Color.Red
      Me.lbltrialver.Location = New System.Drawing.Point(64, 48)
      Me.lbltrialver.Name = "lbltrialver"
      Me.lbltrialver.Size = New System.Drawing.Size(112, 16)
      Me.lbltrialver.TabIndex = 27
      Me.lbltrialver.TabStop = True
      Me.lbltrialver.Text = "Register VALUE+"
      Me.lbltrialver.Visible = False
      '
      'Label2
      '
      Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.Label2.BackColor = System.Drawing.Color.LightSteelBlue
      Me.Label2.Location = New System.Drawing.Point(144, 328)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(592, 3)
      Me.Label2.TabIndex = 24
      '
      'Panel1
      '
      Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Panel1.BackColor = System.Drawing.Color.OldLace
      Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.Button1, Me.lblstyle, Me.GroupBox1, Me.btnlogin_date, Me.Label3, Me.lblperiod, Me.Label5, Me.lbllentrydate})
      Me.Panel1.Location = New System.Drawing.Point(0, 1)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(148, 375)
      Me.Panel1.TabIndex = 23
      '
      'Label7
      '
      Me.Label7.BackColor = System.Drawing.SystemColors.Control
      Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.Label7.Location = New System.Drawing.Point(4, 71)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(136, 3)
      Me.Label7.TabIndex = 43
      '
      'Button1
      '
      Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.Button1.Location = New System.Drawing.Point(4, 120)
      Me.Button1.Name = "Button1"
      Me.Button1.Size = New System.Drawing.Size(136, 24)
      Me.Button1.TabIndex = 42
      Me.Button1.Text = "Help"
      '
      'lblstyle
      '
      Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
      Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.lblstyle.Location = New System.Drawing.Point(4, 112)
      Me.lblstyle.Name = "lblstyle"
      Me.lblstyle.Size = New System.Drawing.Size(136, 3)
      Me.lblstyle.TabIndex = 41
      '
      'GroupBox1
      '
      Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
      Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(136, 56)
      Me.GroupBox1.TabIndex = 40
      Me.GroupBox1.TabStop = False
      Me.GroupBox1.Text = "Today"
      '
      'lbltoday
      '
      Me.lbltoday.Dock = System.Windows.Forms.DockStyle.Fill
      Me.lbltoday.Location = New System.Drawing.Point(3, 16)
      Me.lbltoday.Name = "lbltoday"
      Me.lbltoday.Size = New System.Drawing.Size(130, 37)
      Me.lbltoday.TabIndex = 0
      Me.lbltoday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'btnlogin_date
      '
      Me.btnlogin_date.FlatStyle = System.Windows.Forms.FlatStyle.System
      Me.btnlogin_date.Location = New System.Drawing.Point(4, 80)
      Me.btnlogin_date.Name = "btnlogin_date"
      Me.btnlogin_date.Size = New System.Drawing.Size(136, 24)
      Me.btnlogin_date.TabIndex = 39
      Me.btnlogin_date.Text = "Login &Date"
      '
      'Label3
      '
      Me.Label3.BackColor = System.Drawing.Color.Transparent
      Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label3.ForeColor = System.Drawing.Color.DarkSlateGray
      Me.Label3.Location = New System.Drawing.Point(5, 168)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(128, 16)
      Me.Label3.TabIndex = 14
      Me.Label3.Text = "Current Period "
      Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'lblperiod
      '
      Me.lblperiod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblperiod.BackColor = System.Drawing.Color.Transparent
      Me.lblperiod.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblperiod.ForeColor = System.Drawing.Color.Black
      Me.lblperiod.Location = New System.Drawing.Point(5, 184)
      Me.lblperiod.Name = "lblperiod"
      Me.lblperiod.Size = New System.Drawing.Size(147, 16)
      Me.lblperiod.TabIndex = 17
      Me.lblperiod.Text = "2004-2005"
      Me.lblperiod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'Label5
      '
      Me.Label5.BackColor = System.Drawing.Color.Transparent
      Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label5.ForeColor = System.Drawing.Color.DarkSlateGray
      Me.Label5.Location = New System.Drawing.Point(5, 216)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(128, 16)
      Me.Label5.TabIndex = 15
      Me.Label5.Text = "Date of last Entry"
      Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'lbllentrydate
      '
      Me.lbllentrydate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lbllentrydate.BackColor = System.Drawing.Color.Transparent
      Me.lbllentrydate.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbllentrydate.ForeColor = System.Drawing.Color.Black
      Me.lbllentrydate.Location = New System.Drawing.Point(5, 232)
      Me.lbllentrydate.Name = "lbllentrydate"
      Me.lbllentrydate.Size = New System.Drawing.Size(128, 16)
      Me.lbllentrydate.TabIndex = 18
      Me.lbllentrydate.Text = "01-04-2004"
      Me.lbllentrydate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'Label1
      '
      Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label1.BackColor = System.Drawing.Color.Transparent
      Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label1.Location = New System.Drawing.Point(168, 344)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(112, 16)
      Me.Label1.TabIndex = 13
      Me.Label1.Text = "Company Name :"
      '
      'lblcompany
      '
      Me.lblcompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.lblcompany.BackColor = System.Drawing.Color.Transparent
      Me.lblcompany.Font = New System.Drawing.Font("Bookman Old Style", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lblcompany.ForeColor = System.Drawing.Color.Black
      Me.lblcompany.Location = New System.Drawing.Point(280, 344)
      Me.lblcompany.Name = "lblcompany"
      Me.lblcompany.Size = New System.Drawing.Size(456, 24)
      Me.lblcompany.TabIndex = 16
      Me.lblcompany.Text = "xya"
      '
      'Label6
      '
      Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.Label6.AutoSize = True
      Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Label6.Location = New System.Drawing.Point(160, 312)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(156, 13)
      Me.Label6.TabIndex = 12
      Me.Label6.Text = "Opened Company Information"
      '
      'frmDesktop
      '
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.ClientSize = New System.Drawing.Size(746, 395)
      Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnldetails, Me.lbltophead})
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Menu = Me.MainMenu1
      Me.Name = "frmDesktop"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
      Me.pnldetails.ResumeLayout(False)
      Me.Panel2.ResumeLayout(False)
      Me.Panel1.ResumeLayout(False)
      Me.GroupBox1.ResumeLayout(False)
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents lblstyle As System.Windows.Forms.Label
   Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents lbltoday As System.Windows.Forms.Label
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents Menufile As System.Windows.Forms.MenuItem
   Friend WithEvents lbltophead As System.Windows.Forms.Label
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents Label6 As System.Windows.Forms.Label
   Friend WithEvents lbltrialver As System.Windows.Forms.LinkLabel
   Friend WithEvents Menuproperty As System.Windows.Forms.MenuItem
   Friend WithEvents Menuopen As System.Windows.Forms.MenuItem
   Friend WithEvents pnldetails As System.Windows.Forms.Panel
   Friend WithEvents Panel2 As System.Windows.Forms.Panel
   Friend WithEvents lblver As System.Windows.Forms.Label
   Friend WithEvents lblsoftwarename As System.Windows.Forms.Label
   Friend WithEvents lbllentrydate As System.Windows.Forms.Label
   Friend WithEvents btnlogin_date As System.Windows.Forms.Button
   Friend WithEvents lblperiod As System.Windows.Forms.Label
   Friend WithEvents lblcompany As System.Windows.Forms.Label
   Friend WithEvents Button1 As System.Windows.Forms.Button
   Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
