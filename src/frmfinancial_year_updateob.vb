Option Strict Off
Option Explicit On 
Imports System.IO
Public Class frmfinancial_year_updateob
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmfinancial_year_change_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Step2 is placed over step1, and the form is sized to one group box plus 22 by 42 for the
        ' frame. For example, 264x168 becomes 286x210.
        step2.Location = step1.Location
        Dim lsize As System.Drawing.Size = New System.Drawing.Size()
        lsize.Width = step1.Width + 22
        lsize.Height = step1.Height + 42
        Me.Size = lsize

        '' the above property changes only works for the frm which is not MDI child (first frm)
        ' therefore refresh may be useful
        Me.Refresh()
        'ALWAYS USE THIS EVENT HANDLER TO CENTER FORMS
        CenterToScreen()
    End Sub

    Private Sub step1next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step1next.Click
        If txtfilename.Text.Length = 0 Then
            MsgBox("Select the Previous financial year Company file", MsgBoxStyle.Question, "Message")
            Exit Sub
        End If
        lblstep2.Text = "Press Finish to update the " & capfile_location & " file Opening Balance with the Previous year file " & txtfilename.Text & " Year ending Closing Balance."

        step2.Visible = True
        step1.Visible = False
    End Sub

    Private Sub step1cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step1cancel.Click
        Me.Close()
    End Sub

    Private Sub step3cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step2cancel.Click
        Me.Close()
    End Sub

    Private Sub btnfinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfinish.Click
        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("Start Updating the Current year ob with Last year CB ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then Exit Sub
        lblstatus.Visible = True
        Me.Refresh()
        Me.ProgressBar1.Value = 5
        Dim orgfile As String
        Dim cob As Decimal
        Dim eob As Decimal
        Dim head As String
        Dim b As Integer
        Dim expence As String
        Dim cls As accountcls
        '' File extract of previous year
        orgfile = capfile_location
        capfile_location = Trim(Me.txtfilename.Text)
        'Extract previous year data ( not to be here
        frm_main.frm_pandl.dt.Value = fyear
        ' The ledgers add up postings from fyear on, so fyear becomes the previous year's start.
        fyear = fyear.AddYears(-1)
        frm_main.frm_pandl.extract()
        Me.ProgressBar1.Value = 20

        '' Actual i these details are not needed only needed enddate for date condition
        cls = New accountcls

        dstask.Balance_sheet.Clear()
        ' The balance sheet is dated one day after the previous year's end and built while
        ' capfile_location still names the previous-year file.
        dstask = cls.Balance_sheet(fyear.AddYears(1).AddDays(1), dstask)
        Me.ProgressBar1.Value = 40
        Dim dr As OleDb.OleDbDataReader = cls.selectsql("select * from defaults")
        Dim stockcb As Decimal
        Dim capob As Decimal

        If dr.Read() Then
            capob = dr("capitalob") + dr("pandlamount")
            stockcb = dr("stock_cb")
        End If
        Me.ProgressBar1.Value = 60

        '' Open current year file - orgfile
        capfile_location = orgfile ' assing the orgfile
        cls = New accountcls
        ' All heads are reset to 0 CR first, so a head missing from the balance sheet ends with a
        ' zero opening balance.
        cls.executenonquery("update heads set ob= 0, obtype='CR'")
        Me.ProgressBar1.Value = 80
        ' Each row carries two heads. The Income head gets iamount as DB and the expence head gets
        ' eamount as CR. An amount of zero or less is written as 0, so an iamount of -50 becomes
        ' ob 0 DB.
        For b = 0 To dstask.Balance_sheet.Count - 1
            If dstask.Balance_sheet.Item(b).iamount > 0 Then
                cob = dstask.Balance_sheet.Item(b).iamount
            Else
                cob = 0
            End If
            head = dstask.Balance_sheet.Item(b).Income
            cls.executenonquery("update heads set ob= " & cob & ", obtype='DB' where head ='" & Replace(head, "'", "''") & "'")
            If dstask.Balance_sheet.Item(b).eamount > 0 Then
                eob = dstask.Balance_sheet.Item(b).eamount
            Else
                eob = 0
            End If
            expence = dstask.Balance_sheet.Item(b).expence
            cls.executenonquery("update heads set ob= " & eob & ", obtype='CR' where head ='" & Replace(expence, "'", "''") & "'")
        Next

        ' There is no WHERE clause, so every defaults row gets these values.
        cls.executenonquery("update defaults set capitalob=" & capob & ", stock_ob =" & stockcb)
        Me.ProgressBar1.Value = 100
        lblstatus.Visible = False
        ' The End statement after this message stops the whole application at once, without form
        ' close events.
        MsgBox("Financial year Opening Balance sucessfuly Updated" & vbCr & vbCr & "Closing Company.", MsgBoxStyle.Exclamation, "Closing Application")
        End

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ProgressBar1.Increment(1)
    End Sub

    Private Sub btnbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbrowse.Click
        ' Next stays disabled unless every check below passes. Every path that switched
        ' capfile_location to the selected file restores it to orgfile.
        Me.step1next.Enabled = False
        Dim ofile As OpenFileDialog = New OpenFileDialog
        ofile.CheckFileExists = True
        ofile.DefaultExt = "Cap"
        ofile.Filter = "Cap files(*.cap)|*.cap|All files (*.*)|*.*"
        ofile.InitialDirectory = Application.StartupPath
        ofile.Multiselect = False
        ofile.AddExtension = True
        ofile.CheckPathExists = True
        ofile.RestoreDirectory = True
        ofile.ShowReadOnly = False
        ofile.Title = "Select CAP file to Open"
        If ofile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtfilename.Text = Trim(ofile.FileName)
        Else
            Exit Sub
        End If
        If Not File.Exists(Me.txtfilename.Text) Then
            MsgBox("Selected File does not exist", MsgBoxStyle.Critical, "Message")
            Me.txtfilename.Text = ""
            Exit Sub
        End If
        Dim cls As accountcls
        Dim dr As OleDb.OleDbDataReader
        Dim cname As String
        Dim period As Date
        cname = ""
        period = Date.Today
        Dim orgfile As String = capfile_location
        cls = New accountcls
        ' Read the current company name and period before capfile_location is switched to the
        ' selected file.
        dr = cls.selectsql("select * from Company")
        If dr.Read() Then
            cname = dr("name") & ""
            period = dr("period")

        End If
        capfile_location = Trim(Me.txtfilename.Text)
        cls = New accountcls
        dr = cls.selectsql("select * from Company")
        If Not dr.Read() Then '' conditions are opposite in vb, it return true if cursor return a value else false
            Me.step1next.Enabled = False
            capfile_location = orgfile
            cls = New accountcls
            MsgBox("Selected file is not in CAP file format", MsgBoxStyle.Critical, "Message")
            cls = Nothing
            dr = Nothing
            Exit Sub
        End If
        If Trim(cname) <> dr("name") & "" Then
            MsgBox("Selected CAP File " & txtfilename.Text & " Company name is Different", MsgBoxStyle.Question, "Message")
            capfile_location = orgfile
            Exit Sub
        End If
        ' The period must equal fyear minus exactly one year. This is whole Date equality, not
        ' just the year part.
        If fyear.AddYears(-1) <> dr("period") Then
            MsgBox("Selected CAP File " & txtfilename.Text & " not a Previous Financial year file, period is Different", MsgBoxStyle.Question, "Message")
            capfile_location = orgfile
            Exit Sub
        End If
        cls = Nothing
        dr = Nothing
        capfile_location = orgfile
        Me.step1next.Enabled = True
    End Sub

    Private Sub step2back_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles step2back.Click
        step1.Visible = True
        step2.Visible = False
    End Sub
End Class
