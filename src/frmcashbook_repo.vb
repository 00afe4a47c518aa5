' Lets the user pick a date range and a cashbook or daybook mode, loads matching rows into the
' shared dstask.cashbook table through accountcls.getcashbook, and lists them in a ListView.
' Preview copies those same rows, together with company header details, into a cashbook database
' table and renders a report from that table. Preview reads whatever rows the last Show click
' loaded, so Show should run first or the report holds stale or no rows.
Imports System.Data.OleDb
Public Class frmcashbook_repo
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' A status window stays up while print_repo builds and shows the report, and is closed once
    ''' that returns.
    ''' </summary>
    Private Sub Menupreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupreview.Click
        Dim status As New frmStatus
        status.Show("Please Wait Opening Report")
        print_repo()
        status.Close()
        status = Nothing
    End Sub

    Private Sub btnpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpreview.Click
        ' Only a start date later than the end date is rejected; equal dates pass.
        If dtb.Value > dte.Value Then
            MsgBox("Please Check The Date ", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "Message")
        Else

            Dim acc As New accountcls
            ' The table is emptied first so rows from an earlier range do not mix in, since
            ' getcashbook is handed the dataset and its result replaces dstask.
            dstask.cashbook.Clear()

            ' The two checks are independent; with neither option checked the table stays empty.
            If opgcashbook.Checked Then
                dstask = acc.getcashbook("C", dtb.Value, dte.Value, dstask)
            End If
            If opgdaybook.Checked Then
                dstask = acc.getcashbook("D", dtb.Value, dte.Value, dstask)
            End If
            acc = Nothing
            lstviewupdate()
        End If
    End Sub
    Private Sub lstviewupdate()
        lstView.Items.Clear()
        lstView.BeginUpdate()
        Dim ccol
        For ccol = 0 To dstask.cashbook.Count - 1

            Dim lstitem As New ListViewItem
            lstitem.Text = dstask.cashbook(ccol)._Date
            ' Opening Balance rows leave the ledger column blank.
            If dstask.cashbook(ccol).Particular <> "Opening Balance" Then
                lstitem.SubItems.Add(dstask.cashbook(ccol).Head)
            Else
                lstitem.SubItems.Add("")
            End If
            lstitem.SubItems.Add(dstask.cashbook(ccol).Particular)
            ' The "n" format adds group separators and two decimals, so 1234.5 shows as 1,234.50
            ' under a culture that uses those separators.
            lstitem.SubItems.Add(Format(dstask.cashbook(ccol).Debit, "n"))
            lstitem.SubItems.Add(Format(dstask.cashbook(ccol).Credit, "n"))
            lstView.Items.Add(lstitem)
        Next
        lstView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Runs on both Enter and Activated, so both pickers get setdtperiod again and the date label
    ''' refreshes whenever the form regains focus.
    ''' </summary>
    Private Sub frmcashbook_repo_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Enter, MyBase.Activated
        setdtperiod(dte)
        setdtperiod(dtb)
        lbltoday.Text = Format(Now, "Long Date")
    End Sub

    ''' <summary>
    ''' Columns are added only here, once per form instance, so repeated activation does not
    ''' duplicate them.
    ''' </summary>
    Private Sub frmcashbook_repo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtb.Value = fyear
        dte.Value = login_date
        lstView.Columns.Add("Date", 70, HorizontalAlignment.Left)
        lstView.Columns.Add("Ledger ", 190, HorizontalAlignment.Left)
        lstView.Columns.Add("Particular", 200, HorizontalAlignment.Left)
        lstView.Columns.Add("Debit", 75, HorizontalAlignment.Right)
        lstView.Columns.Add("Credit", 75, HorizontalAlignment.Right)
    End Sub

    Private Sub print_repo()

        Dim adds As String = ""
        Dim tin As String = ""
        Dim phone As String = ""
        Dim title As String = ""
        Dim comp As String = ""

        Dim dr As OleDbDataReader
        Dim acc As New accountcls

        dr = acc.selectsql("select * from company")
        ' Only the first company row is read; null fields leave their text blank and the address
        ' parts are joined with ", ".
        If dr.Read Then
            If Not IsDBNull(dr("name")) Then
                comp = dr("name")
            End If
            If Not IsDBNull(dr("address1")) Then
                adds = dr("address1")
            End If

            If Not IsDBNull(dr("address2")) Then
                adds = adds + ", " + dr("address2")
            End If
            If Not IsDBNull(dr("address3")) Then
                adds = adds + ", " + dr("address3")
            End If

            If Not IsDBNull(dr("phone")) Then
                phone = dr("phone")
            End If
            If Not IsDBNull(dr("tin_no")) Then
                tin = dr("tin_no")
            End If

        End If
        dr.Close()
        dr = Nothing
        acc = Nothing
        title = ""
        If opgdaybook.Checked Then
            title = "Daybook Between Date : " & dtb.Value & " ,  " & dte.Value
        Else
            title = "Cashbook Between Date : " & dtb.Value & " ,  " & dte.Value

        End If

        Dim jj As Integer = 0
        Dim db As New DBhandle(cinistring)
        ' The table is emptied before inserting so the report shows only the current rows.
        db.executenonquery("delete * from cashbook")
        Dim sd As String = ""
        For jj = 0 To dstask.cashbook.Count - 1
            ' For Opening Balance rows the head column holds the date text instead of the ledger.
            If dstask.cashbook(jj).Particular <> "Opening Balance" Then
                sd = dstask.cashbook(jj).Head
            Else
                sd = dstask.cashbook(jj)._Date.ToShortDateString
            End If

            ' nos keeps the list order, the date is stored as an OLE Automation number, quotes in
            ' text are doubled, and company, address and title repeat on every row.
            db.executenonquery("insert into cashbook (relation,nos,dt,head,particular,debit,credit,company,address,title) values(1," & _
                CStr(jj) & " ," & CStr(dstask.cashbook(jj)._Date.ToOADate) & _
                ",'" & Replace(sd, "'", "''") & "','" & Replace(dstask.cashbook(jj).Particular, "'", "''") & "'," & _
                CStr(dstask.cashbook(jj).Debit) & "," & CStr(dstask.cashbook(jj).Credit) & ",'" & Replace(comp, "'", "''") & "','" & Replace(adds, "'", "''") & "','" & Replace(title, "'", "''") & "')")

        Next

        Dim preview As New frmpreview
        preview.C1Report.Load("account.xml", "Cashbook")
        ' The report connects to the same database the rows were just written to.
        preview.C1Report.DataSource.ConnectionString = cinistring

        preview.C1Report.Render()
        preview.C1preview.Document = preview.C1Report.Document
        preview.C1preview.StartPage = 0
        preview.C1preview.Focus()
        preview.ShowDialog()
        preview.Dispose()

    End Sub

End Class
