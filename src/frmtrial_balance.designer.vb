Partial Class frmtrial_balance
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
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.flexgrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkgroupwise = New System.Windows.Forms.CheckBox
        Me.cmbgpselect = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.dt = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnextract = New System.Windows.Forms.Button
        Me.chkinclude = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Menuedit = New System.Windows.Forms.MenuItem
        Me.Menurefresh = New System.Windows.Forms.MenuItem
        Me.lbltophead = New System.Windows.Forms.Label
        Me.Paneldetails.SuspendLayout()
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.flexgrid, Me.Label2})
        Me.Paneldetails.Location = New System.Drawing.Point(152, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(499, 350)
        Me.Paneldetails.TabIndex = 16
        '
        'flexgrid
        '
        Me.flexgrid.AllowEditing = False
        Me.flexgrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.flexgrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flexgrid.AutoGenerateColumns = False
        Me.flexgrid.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flexgrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flexgrid.ColumnInfo = "4,0,0,0,0,85,Columns:0{Width:47;Caption:""Group"";Visible:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:351;Caption:""Ledger"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:126;Caption:""Debit"";Format:""#######" & _
                "######.##"";TextAlignFixed:RightCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:126;Captio" & _
                "n:""Credit"";Format:""#############.##"";TextAlignFixed:RightCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.flexgrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flexgrid.Location = New System.Drawing.Point(2, 0)
        Me.flexgrid.Name = "flexgrid"
        Me.flexgrid.Rows.Count = 1
        Me.flexgrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flexgrid.ShowCellLabels = True
        Me.flexgrid.Size = New System.Drawing.Size(494, 336)
        Me.flexgrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Froze" & _
                "n{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:Pink;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subt" & _
                "otal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flexgrid.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.flexgrid, "Double Click Ledger to Navigate")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-264, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 23)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Label2"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.chkgroupwise, Me.cmbgpselect, Me.Label3, Me.lblstyle, Me.GroupBox1, Me.dt, Me.Label1, Me.btnextract, Me.chkinclude})
        Me.Panel1.Location = New System.Drawing.Point(1, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(148, 353)
        Me.Panel1.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(4, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 3)
        Me.Label5.TabIndex = 56
        '
        'chkgroupwise
        '
        Me.chkgroupwise.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkgroupwise.Location = New System.Drawing.Point(8, 184)
        Me.chkgroupwise.Name = "chkgroupwise"
        Me.chkgroupwise.Size = New System.Drawing.Size(112, 17)
        Me.chkgroupwise.TabIndex = 55
        Me.chkgroupwise.Text = "Filter by Group"
        '
        'cmbgpselect
        '
        Me.cmbgpselect.Enabled = False
        Me.cmbgpselect.Location = New System.Drawing.Point(4, 208)
        Me.cmbgpselect.Name = "cmbgpselect"
        Me.cmbgpselect.Size = New System.Drawing.Size(136, 21)
        Me.cmbgpselect.Sorted = True
        Me.cmbgpselect.TabIndex = 54
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(3, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 3)
        Me.Label3.TabIndex = 41
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 136)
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
        'dt
        '
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt.Location = New System.Drawing.Point(41, 72)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(88, 20)
        Me.dt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ason"
        '
        'btnextract
        '
        Me.btnextract.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnextract.Location = New System.Drawing.Point(2, 144)
        Me.btnextract.Name = "btnextract"
        Me.btnextract.Size = New System.Drawing.Size(141, 24)
        Me.btnextract.TabIndex = 0
        Me.btnextract.Text = "Extract     F5"
        '
        'chkinclude
        '
        Me.chkinclude.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkinclude.Location = New System.Drawing.Point(10, 94)
        Me.chkinclude.Name = "chkinclude"
        Me.chkinclude.Size = New System.Drawing.Size(120, 40)
        Me.chkinclude.TabIndex = 38
        Me.chkinclude.Text = "Include Zero Balance Ledger"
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
        Me.Menuedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menurefresh})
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
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(654, 16)
        Me.lbltophead.TabIndex = 18
        Me.lbltophead.Text = "Trial Balance"
        '
        'frmtrial_balance
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(654, 356)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panel1, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmtrial_balance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Paneldetails.ResumeLayout(False)
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dt As System.Windows.Forms.DateTimePicker
    Friend WithEvents Menurefresh As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents cmbgpselect As System.Windows.Forms.ComboBox
    Friend WithEvents chkgroupwise As System.Windows.Forms.CheckBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents btnextract As System.Windows.Forms.Button
    Friend WithEvents Menuedit As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkinclude As System.Windows.Forms.CheckBox
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents flexgrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbltophead As System.Windows.Forms.Label
End Class
