Partial Class frmreport
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents flexgrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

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
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.flexgrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbltophead = New System.Windows.Forms.Label
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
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
        Me.flexgrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flexgrid.AutoGenerateColumns = False
        Me.flexgrid.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flexgrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Flat
        Me.flexgrid.ColumnInfo = "0,0,0,0,0,85,Columns:"
        Me.flexgrid.ExtendLastCol = True
        Me.flexgrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flexgrid.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.flexgrid.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.flexgrid.Location = New System.Drawing.Point(2, 0)
        Me.flexgrid.Name = "flexgrid"
        Me.flexgrid.Rows.Count = 0
        Me.flexgrid.Rows.Fixed = 0
        Me.flexgrid.ScrollTips = True
        Me.flexgrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flexgrid.ShowCellLabels = True
        Me.flexgrid.Size = New System.Drawing.Size(494, 336)
        Me.flexgrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Margins:1, 1, 1, 1;Border:None,1,Black,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{" & _
                    "BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{Bac" & _
                    "kColor:Gainsboro;ForeColor:WindowText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeC" & _
                    "olor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "NewRow{BackColor:Transparent;}" & _
                    "" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:Transparent;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTota" & _
                    "l{BackColor:Transparent;ForeColor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White" & _
                    ";Margins:0, 0, 0, 0;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:Transparent;ForeColor:WindowText;Margins:0, 0, 0, 0" & _
                    ";}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:" & _
                    "ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;" & _
                    "}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flexgrid.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(-264, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 23)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Label2"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1})
        Me.Panel1.Location = New System.Drawing.Point(1, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(148, 353)
        Me.Panel1.TabIndex = 17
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
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(654, 16)
        Me.lbltophead.TabIndex = 18
        Me.lbltophead.Text = "Reports"
        '
        'frmreport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(654, 356)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panel1, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "frmreport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.Paneldetails.ResumeLayout(False)
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
