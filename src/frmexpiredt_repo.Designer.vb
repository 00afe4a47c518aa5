Partial Public Class frmexpiredt_repo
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
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents chkgroupwise As System.Windows.Forms.CheckBox
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents cmbgpselect As System.Windows.Forms.ComboBox
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents flexgrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pnlstocksummary As System.Windows.Forms.Panel
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents dt As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnextract As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnextract = New System.Windows.Forms.Button
        Me.flexgrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.pnlstocksummary = New System.Windows.Forms.Panel
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.dt = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkgroupwise = New System.Windows.Forms.CheckBox
        Me.cmbgpselect = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.lbltophead = New System.Windows.Forms.Label
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlstocksummary.SuspendLayout()
        Me.Paneldetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnextract
        '
        Me.btnextract.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnextract.Location = New System.Drawing.Point(4, 112)
        Me.btnextract.Name = "btnextract"
        Me.btnextract.Size = New System.Drawing.Size(136, 24)
        Me.btnextract.TabIndex = 35
        Me.btnextract.Text = "&Extract"
        Me.ToolTip1.SetToolTip(Me.btnextract, "Extract the Data")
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
        Me.flexgrid.ColumnInfo = "5,0,0,0,0,85,Columns:0{Width:47;Caption:""Group"";}" & Microsoft.VisualBasic.ChrW(9) & "1{Width:294;Name:""item_name"";Caption" & _
            ":""Item Name "";}" & Microsoft.VisualBasic.ChrW(9) & "2{Width:132;Caption:""Batch No"";}" & Microsoft.VisualBasic.ChrW(9) & "3{Width:99;Caption:""Expire Date"";}" & Microsoft.VisualBasic.ChrW(9) & "4{Width:105;Caption:""Qu" & _
            "antity"";Format:""#############.##"";TextAlignFixed:RightCenter;}" & Microsoft.VisualBasic.ChrW(9) & ""
        Me.flexgrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flexgrid.Name = "flexgrid"
        Me.flexgrid.Rows.Count = 1
        Me.flexgrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flexgrid.ShowCellLabels = True
        Me.flexgrid.Size = New System.Drawing.Size(520, 432)
        Me.flexgrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:LightPink;ForeColor:Black;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Microsoft.VisualBasic.ChrW(9) & "")
        Me.flexgrid.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.flexgrid, "Double Click Ledger to Navigate")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupreview, Me.MenuItem1})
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
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'pnlstocksummary
        '
        Me.pnlstocksummary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlstocksummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlstocksummary.Controls.AddRange(New System.Windows.Forms.Control() {Me.flexgrid})
        Me.pnlstocksummary.Location = New System.Drawing.Point(152, 16)
        Me.pnlstocksummary.Name = "pnlstocksummary"
        Me.pnlstocksummary.Size = New System.Drawing.Size(520, 445)
        Me.pnlstocksummary.TabIndex = 30
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.dt, Me.Label2, Me.Label1, Me.chkgroupwise, Me.cmbgpselect, Me.Label3, Me.lblstyle, Me.GroupBox1, Me.btnextract})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 432)
        Me.Paneldetails.TabIndex = 31
        '
        'dt
        '
        Me.dt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dt.Location = New System.Drawing.Point(40, 72)
        Me.dt.Name = "dt"
        Me.dt.Size = New System.Drawing.Size(96, 20)
        Me.dt.TabIndex = 56
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Ason"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(4, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 3)
        Me.Label1.TabIndex = 54
        '
        'chkgroupwise
        '
        Me.chkgroupwise.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkgroupwise.Location = New System.Drawing.Point(8, 160)
        Me.chkgroupwise.Name = "chkgroupwise"
        Me.chkgroupwise.Size = New System.Drawing.Size(112, 17)
        Me.chkgroupwise.TabIndex = 52
        Me.chkgroupwise.Text = "Filter by Item Name"
        '
        'cmbgpselect
        '
        Me.cmbgpselect.Enabled = False
        Me.cmbgpselect.Location = New System.Drawing.Point(4, 184)
        Me.cmbgpselect.Name = "cmbgpselect"
        Me.cmbgpselect.Size = New System.Drawing.Size(136, 21)
        Me.cmbgpselect.Sorted = True
        Me.cmbgpselect.TabIndex = 51
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(3, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 3)
        Me.Label3.TabIndex = 47
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 104)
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
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(674, 16)
        Me.lbltophead.TabIndex = 32
        Me.lbltophead.Text = "Item Expire Date Report."
        '
        'frmexpiredt_repo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(674, 451)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.pnlstocksummary, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmexpiredt_repo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlstocksummary.ResumeLayout(False)
        Me.Paneldetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
