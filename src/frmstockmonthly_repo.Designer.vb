Partial Class frmstockmonthly_repo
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dtc = New System.Windows.Forms.DateTimePicker
        Me.dts = New System.Windows.Forms.DateTimePicker
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.pnlstocksummary = New System.Windows.Forms.Panel
        Me.flex = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.chkmonthly = New System.Windows.Forms.CheckBox
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbltophead = New System.Windows.Forms.Label
        Me.pnlstocksummary.SuspendLayout()
        CType(Me.flex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Paneldetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtc
        '
        Me.dtc.CustomFormat = ""
        Me.dtc.Enabled = False
        Me.dtc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtc.Location = New System.Drawing.Point(36, 96)
        Me.dtc.Name = "dtc"
        Me.dtc.Size = New System.Drawing.Size(96, 20)
        Me.dtc.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.dtc, "Ending Date")
        Me.dtc.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'dts
        '
        Me.dts.CustomFormat = ""
        Me.dts.Enabled = False
        Me.dts.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dts.Location = New System.Drawing.Point(36, 72)
        Me.dts.Name = "dts"
        Me.dts.Size = New System.Drawing.Size(96, 20)
        Me.dts.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.dts, "Opening Date")
        Me.dts.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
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
        Me.pnlstocksummary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlstocksummary.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlstocksummary.Controls.AddRange(New System.Windows.Forms.Control() {Me.flex, Me.Label4, Me.Label3, Me.Label5})
        Me.pnlstocksummary.Location = New System.Drawing.Point(152, 16)
        Me.pnlstocksummary.Name = "pnlstocksummary"
        Me.pnlstocksummary.Size = New System.Drawing.Size(624, 445)
        Me.pnlstocksummary.TabIndex = 30
        '
        'flex
        '
        Me.flex.AllowEditing = False
        Me.flex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flex.ColumnInfo = "7,0,0,0,0,85,Columns:0{Width:176;Caption:""Particular"";DataType:System.String;Te" & _
            "xtAlign:LeftCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:75;Caption:""Quantity"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:76;Caption:""Amount" & _
            """;DataType:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightBottom;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:7" & _
            "7;Caption:""Quantity"";DataType:System.Decimal;TextAlign:RightCenter;TextAlignFix" & _
            "ed:RightCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:73;Caption:""Amount"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{Width:76;Caption:""Quantity"";DataT" & _
            "ype:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "6{Width:72;Caption:" & _
            """Amount"";DataType:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightBotto" & _
            "m;}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.flex.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flex.Location = New System.Drawing.Point(0, 19)
        Me.flex.Name = "flex"
        Me.flex.Rows.Count = 1
        Me.flex.ScrollTips = True
        Me.flex.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flex.Size = New System.Drawing.Size(624, 413)
        Me.flex.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{BackColor:Control;ForeColor:ControlText;Bord" & _
            "er:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;" & _
            "ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:Transparent;Border:Flat,1,Con" & _
            "trolDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:Contro" & _
            "lDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor" & _
            ":ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackCo" & _
            "lor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flex.TabIndex = 40
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(512, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Balance"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(360, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Outward"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(216, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Inward"
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkmonthly, Me.lblstyle, Me.GroupBox1, Me.dtc, Me.Label2, Me.dts, Me.Label1})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 432)
        Me.Paneldetails.TabIndex = 31
        '
        'chkmonthly
        '
        Me.chkmonthly.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkmonthly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkmonthly.Location = New System.Drawing.Point(4, 144)
        Me.chkmonthly.Name = "chkmonthly"
        Me.chkmonthly.Size = New System.Drawing.Size(137, 24)
        Me.chkmonthly.TabIndex = 39
        Me.chkmonthly.Text = "Quarterly    F5"
        Me.chkmonthly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 128)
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
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "&Date"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(778, 16)
        Me.lbltophead.TabIndex = 32
        Me.lbltophead.Text = "Stock Month wise details."
        '
        'frmstockmonthly_repo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(778, 451)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.pnlstocksummary, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmstockmonthly_repo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.pnlstocksummary.ResumeLayout(False)
        CType(Me.flex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Paneldetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkmonthly As System.Windows.Forms.CheckBox
    Friend WithEvents dtc As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents pnlstocksummary As System.Windows.Forms.Panel
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents flex As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents dts As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
