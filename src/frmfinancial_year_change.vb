Imports System.data
Imports System.Data.OleDb
Imports C1.C1Excel
Public Class frmfinancial_year_change
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    '------------on load --------------------------------------

    Private Sub frmfinancial_year_change_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three step panels share one position, and the form is sized to one panel plus its
        ' frame, for example 264 + 22 = 286 wide and 168 + 42 = 210 high.
        step2.Location = step1.Location
        step3.Location = step1.Location
        Dim myNewSize As New Size()
        myNewSize.Width = step1.Width + 22
        myNewSize.Height = step1.Height + 42
        Me.Size = myNewSize
        Me.Refresh()
        Me.CenterToScreen()
    End Sub

    Private Sub step1next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step1next.Click
        step2.Visible = True
        step1.Visible = False

    End Sub
    '------------cancel---------------
    Private Sub step1cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step1cancel.Click
        Me.Close()
    End Sub


    'step2

    Private Sub step2back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step2back.Click
        step1.Visible = True
        step2.Visible = False
    End Sub

    Private Sub step2next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step2next.Click
        ' This check is repeated here because the file name can be typed directly without using
        ' Browse, or left empty.
        If System.IO.File.Exists(txtfilename.Text) Then
            MsgBox("Selected File Exist", MsgBoxStyle.Critical, "Message") : txtfilename.Text = ""
        ElseIf Trim(txtfilename.Text) = "" Then
            MsgBox("Enter the New financial year File Name", MsgBoxStyle.Critical, "Message")
        Else
            step3.Visible = True : step2.Visible = False
        End If

    End Sub

    Private Sub step3back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step3back.Click
        step2.Visible = True : step3.Visible = False
    End Sub

    Private Sub step3cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step3cancel.Click
        Me.Close()
    End Sub

    Private Sub step2cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step2cancel.Click
        Me.Close()
    End Sub

    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        Dim savedlg As New SaveFileDialog
        savedlg.CheckPathExists = True
        savedlg.CreatePrompt = True
        savedlg.RestoreDirectory = True
        savedlg.OverwritePrompt = True
        savedlg.DefaultExt = "Cap"
        savedlg.Filter = "Cap files(*.cap)|*.cap|All files (*.*)|*.*"
        savedlg.InitialDirectory = Application.StartupPath
        savedlg.AddExtension = True
        savedlg.Title = "Enter Cap File Name to save"
        Dim result As DialogResult = savedlg.ShowDialog()
        If result = DialogResult.OK Then
            txtfilename.Text = Trim(savedlg.FileName)
            If System.IO.File.Exists(txtfilename.Text) Then
                MsgBox("File Exist, Can't Create", MsgBoxStyle.Critical, "Message") : txtfilename.Text = ""
            End If
        End If

    End Sub

    Private Sub btnfinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfinish.Click
        Application.DoEvents()
        Dim opb As Decimal, opc As Decimal
        Dim head As String, ehead As String
        If MsgBox("Create New Financial year File : " & txtfilename.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then Exit Sub
        lblstatus.Visible = True : Me.Refresh()
        'make a copy of cap file
        ProgressBar1.Value = 1
        ' File.Copy without the overwrite flag throws if the target already exists, so the
        ' existence checks in step 2 must stay in front of this step.
        System.IO.File.Copy(capfile_location, txtfilename.Text)
        'update new file in view point
        ' From here on capfile_location points at the new file, so every update, insert and delete
        ' below changes the copy and leaves the current year's file as it was.
        capfile_location = Trim(txtfilename.Text)

        'open new formats
        frm_main.frm_pandl.dt.Value = CDate(lblfrom.Text).AddDays(-1)
        frm_main.frm_pandl.extract()
        ProgressBar1.Value = 10
        'now get ob for next year
        Dim Ap As New accountcls
        dstask.Balance_sheet.Clear()
        ' The balance sheet is taken as at the day after the period end, so its closing figures
        ' become the new year's opening balances.
        dstask = Ap.Balance_sheet(CDate(lblto.Text).AddDays(1), dstask)
        ProgressBar1.Value = 20
        ' All heads are reset to zero CR first, so any head missing from the balance sheet starts
        ' the new year at zero.
        Ap.executenonquery("update heads set ob= 0, obtype='CR'")
        For i As Integer = 0 To dstask.Balance_sheet.Count - 1
            ' Each balance sheet row carries two heads: the Income side is written as a DB opening
            ' and the expence side as a CR opening, and only positive amounts are carried,
            ' otherwise zero.
            If dstask.Balance_sheet.Item(i).iamount > 0 Then
                opb = dstask.Balance_sheet.Item(i).iamount
            Else
                opb = 0
            End If
            head = dstask.Balance_sheet.Item(i).Income
            ' Single quotes in head names are doubled so that the name stays inside the SQL string
            ' literal.
            Ap.executenonquery("update heads set ob= " & opb & ", obtype='DB' where head ='" & Replace(head, "'", "''") & "'")
            ehead = dstask.Balance_sheet.Item(i).expence
            If dstask.Balance_sheet.Item(i).eamount > 0 Then
                opc = dstask.Balance_sheet.Item(i).eamount
            Else
                opc = 0
            End If
            Ap.executenonquery("update heads set ob= " & opc & ", obtype='CR' where head ='" & Replace(ehead, "'", "''") & "'")
        Next
        ' Dates are stored as OLE Automation numbers, so both the last entry date and the period
        ' start are written as ToOADate values.
        Ap.executenonquery("update company set last_date_of_entry= " & CDate(lblfrom.Text).ToOADate & ", period =" & CDate(lblfrom.Text).ToOADate)
        ' Close_company writes the login date into the new file at the end, so it is its first day too.
        login_date = CDate(lblfrom.Text)
        ' Voucher numbers restart at 1, the year's profit is added to the capital brought forward,
        ' and closing stock becomes opening stock.
        Ap.executenonquery("update defaults set receiptno= 1,paymentno= 1,adjno= 1,capitalob=capitalob+pandlamount,stock_ob=stock_cb")
        Ap.executenonquery("delete all * from cashbook")
        ProgressBar1.Value = 50

        Dim tst As New DataTable
        Dim mc As New clsmodules
        tst = mc.create_item_stock_table()
        mc = Nothing
        Dim tic As New Inventorycls
        ' This summary is the only source of the opening stock rows written below, so it must be
        ' read before the purchase and sales tables are deleted.
        tst = tic.extract_stock_summary(True)
        tic = Nothing
        ProgressBar1.Value = 75
        Dim invc As New Inventorycls
        Dim rst As OleDb.OleDbDataReader
        Dim batch_no As String, batch_dt As Date
        ' The expiry dates are read from Purchase_invoice before it is deleted below.
        For i As Integer = 0 To tst.Rows.Count - 1
            If tst.Rows(i).Item("qty") > 0 And tst.Rows(i).Item("stock_type") = "Batch" Then
                ' A blank batch is stored as the text "Null", so it is looked up by that text.
                rst = invc.stpr_getexpire_date(tst.Rows(i).Item("name"), IIf(Trim(tst.Rows(i).Item("batch_no")) = "", "Null", tst.Rows(i).Item("batch_no")), tst.Rows(i).Item("mrp"))
                If rst.Read Then
                    If IsDBNull(rst.Item("batch_dt")) = False Then
                        tst.Rows(i).Item("batch_dt") = CDate(rst.Item("batch_dt"))
                    End If
                End If
                rst.Close()
                rst = Nothing

            End If
        Next
        Ap.executenonquery("delete all * from Purchase_details")
        Ap.executenonquery("delete all * from Purchase_invoice")
        Ap.executenonquery("delete all * from sales_details")
        Ap.executenonquery("delete all * from sales_invoice")
        For i As Integer = 0 To tst.Rows.Count - 1
            ' A row without an expiry date gets the empty date (30-12-1899), as a purchase without one
            ' does, not the previous row's date.
            If IsDBNull(tst.Rows(i).Item("batch_dt")) = False Then batch_dt = tst.Rows(i).Item("batch_dt") Else batch_dt = Nothing
            ' "None" items keep only a value on the item, while "Quantity" and "Batch" items are
            ' rebuilt as type 'O' purchase rows; any other stock_type is skipped.
            If tst.Rows(i).Item("stock_type") = "None" Then
                Ap.executenonquery("update items set stock_value=" & tst.Rows(i).Item("amount") & " where name= " & PrepareStr(Trim(tst.Rows(i).Item("name"))))
            End If
            If tst.Rows(i).Item("stock_type") = "Quantity" Then
                Ap.executenonquery("insert into Purchase_invoice (type,item,qty,rate,mrp,lc) values ( 'O', " & PrepareStr(tst.Rows(i).Item("name")) & ", " & tst.Rows(i).Item("qty") & ", " & tst.Rows(i).Item("rate") & ", " & tst.Rows(i).Item("mrp") & ", " & tst.Rows(i).Item("lc") & " )")
            End If
            If tst.Rows(i).Item("stock_type") = "Batch" Then
                If Trim(tst.Rows(i).Item("batch_no")) = "" Then
                    batch_no = "Null"
                Else
                    batch_no = tst.Rows(i).Item("batch_no")
                End If
                Ap.executenonquery("insert into Purchase_invoice (type,item,qty,mrp,rate,lc,batch_no,batch_dt) values ( 'O'," & PrepareStr(tst.Rows(i).Item("name")) & ", " & tst.Rows(i).Item("qty") & ", " & tst.Rows(i).Item("mrp") & ", " & tst.Rows(i).Item("rate") & ", " & tst.Rows(i).Item("lc") & ", " & PrepareStr(batch_no) & ", " & batch_dt.ToOADate & " )")
                batch_no = Nothing
            End If

        Next
        invc = Nothing
        ProgressBar1.Value = 100
        lblstatus.Visible = False
        MsgBox("New Financial year sucessfuly Created" & vbCr & vbCr & "In startup window, Open Created file login to New financial year.", MsgBoxStyle.Exclamation, "Closing Application")
        ' End stops the whole process, so the user must reopen the new file to log into the new
        ' year.
        Close_company()
        End

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ProgressBar1.Increment(1)
    End Sub


End Class
