Partial Class frmmonthly_Details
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
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents flexgrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Menuedit As System.Windows.Forms.MenuItem
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents btnexport As System.Windows.Forms.Button
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents chkmonthly As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.flexgrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkmonthly = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menuedit = New System.Windows.Forms.MenuItem
        Me.lbltophead = New System.Windows.Forms.Label
        Me.btnexport = New System.Windows.Forms.Button
        Me.Paneldetails.SuspendLayout()
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label2, Me.flexgrid})
        Me.Paneldetails.Location = New System.Drawing.Point(152, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(499, 351)
        Me.Paneldetails.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-264, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 23)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Label2"
        '
        'flexgrid
        '
        Me.flexgrid.AllowEditing = False
        Me.flexgrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.flexgrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flexgrid.AutoGenerateColumns = False
        Me.flexgrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flexgrid.ColumnInfo = "5,0,0,0,0,85,Columns:0{Width:200;Caption:""Month"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:115;Caption:""Debit"";DataType:System.Decimal;Format:" & _
            """#############.##"";TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:115" & _
            ";Caption:""Credit"";DataType:System.Decimal;Format:""#############.##"";TextAlign:Rig" & _
            "htCenter;TextAlignFixed:RightCenter;}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Width:140;Caption:""Balance"";DataType:System.Decimal;TextAlign:RightCente" & _
            "r;}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Width:45;Caption:""Type"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.flexgrid.ExtendLastCol = True
        Me.flexgrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flexgrid.Name = "flexgrid"
        Me.flexgrid.Rows.Count = 1
        Me.flexgrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flexgrid.ShowCellLabels = True
        Me.flexgrid.Size = New System.Drawing.Size(495, 347)
        Me.flexgrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:Highlig" & _
            "htText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColo" & _
            "r:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "" & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark" & _
            ";ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flexgrid.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.flexgrid, "Double Click Ledger to Navigate")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnexport, Me.chkmonthly, Me.GroupBox1})
        Me.Panel1.Location = New System.Drawing.Point(1, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(148, 364)
        Me.Panel1.TabIndex = 17
        '
        'chkmonthly
        '
        Me.chkmonthly.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkmonthly.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkmonthly.Location = New System.Drawing.Point(4, 80)
        Me.chkmonthly.Name = "chkmonthly"
        Me.chkmonthly.Size = New System.Drawing.Size(137, 24)
        Me.chkmonthly.TabIndex = 38
        Me.chkmonthly.Text = "Quarterly    F5"
        Me.chkmonthly.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuedit})
        '
        'Menuedit
        '
        Me.Menuedit.Index = 0
        Me.Menuedit.MergeOrder = 1
        Me.Menuedit.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menuedit.Text = "Edit"
        Me.Menuedit.Visible = False
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(654, 16)
        Me.lbltophead.TabIndex = 18
        Me.lbltophead.Text = "Monthly Details."
        '
        'btnexport
        '
        Me.btnexport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexport.Location = New System.Drawing.Point(4, 128)
        Me.btnexport.Name = "btnexport"
        Me.btnexport.Size = New System.Drawing.Size(136, 24)
        Me.btnexport.TabIndex = 45
        Me.btnexport.Text = "&Save to Excel"
        Me.ToolTip1.SetToolTip(Me.btnexport, "Export to Excel")
        '
        'frmmonthly_Details
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(654, 367)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panel1, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Menu = Me.MainMenu1
        Me.Name = "frmmonthly_Details"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Paneldetails.ResumeLayout(False)
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
