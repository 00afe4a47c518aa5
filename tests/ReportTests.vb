Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports Accounting
Imports ICSharpCode.SharpZipLib.Zip
Imports NPOI.HSSF.UserModel

''' <summary>
''' Backup, the VAT form and the print previews, through the program's own code on a company made
''' from the template (TestCompany).
''' </summary>
Public Class ReportTests
    Private ReadOnly company As String = NewCompany()

    ''' <summary>
    ''' Runs the action while a timer answers each modal window it opens: answer gets the window;
    ''' a window it leaves open is answered with OK.
    ''' </summary>
    Private Shared Sub Answering(ByVal answer As Action(Of Form), ByVal action As Action)
        TestCompany.Answering(Sub(f)
                                  answer(f)
                                  If f.Visible Then f.DialogResult = DialogResult.OK
                              End Sub, action)
    End Sub

    ''' <summary>Answers a message box Yes (the box keeps its own result when DialogResult is set).</summary>
    Private Shared Sub Yes(ByVal f As Form)
        For Each b In f.Controls.OfType(Of Button)()
            If b.Text = "Yes" Then b.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Runs the action, answering Yes to its questions, and returns the text of every page of the
    ''' previews it showed.
    ''' </summary>
    Private Shared Function Previewed(ByVal action As Action) As String
        Dim text As New List(Of String)
        Answering(Sub(f)
                      If TypeOf f Is frmpreview Then
                          For Each page In CType(f, frmpreview).C1preview.Document.Pages
                              For Each item In page
                                  text.Add(item.Text)
                              Next
                          Next
                      End If
                      Yes(f)
                  End Sub, action)
        Return String.Join("|", text)
    End Function

    Private Sub AssertZipHoldsCompany(ByVal zip As String)
        Using z As New ZipFile(zip)
            Dim entry As ZipEntry = z.GetEntry(Path.GetFileName(company))
            Assert.NotNull(entry)
            Assert.Equal(New FileInfo(company).Length, entry.Size)
        End Using
    End Sub

    <Fact>
    Public Sub BackupBeforeOpenZipsTheCompanyFile()
        ' hide_Company keeps open_company off the config.ini beside the test runner.
        Call New accountcls().executenonquery("update company set hide_Company=true, Backup_before_open=true")
        Assert.True(procedure.open_company(company))
        AssertZipHoldsCompany(Path.ChangeExtension(company, ".bkp"))
    End Sub

    <Fact>
    Public Sub BackupNowZipsTheCompanyFileUnderTheDate()
        ' The folder as a folder browser gives it, without a separator at its end.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Call New accountcls().executenonquery("update Propertyes set backupdir='" & folder & "'")
        Answering(AddressOf Yes, Sub() procedure.backup(True))
        AssertZipHoldsCompany(Path.Combine(folder, Format(Now, "dd-MMMM-yyyy") & ".zip"))
    End Sub

    <Fact>
    Public Sub BackupNowZipsTheCompanyFileUnderItsName()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Call New accountcls().executenonquery("update Propertyes set backupdir='" & folder & "', backupfile='Company File Name'")
        Answering(AddressOf Yes, Sub() procedure.backup(True))
        AssertZipHoldsCompany(Path.Combine(folder, Path.GetFileName(company) & ".zip"))
    End Sub

    <Fact>
    Public Sub BackupFolderBrowseCancelledKeepsTheFolder()
        Dim frm As New frmproperty
        frm.txtdirectory.Text = Path.GetTempPath()
        TestCompany.Answering(DialogResult.Cancel, Sub() Click(frm, "btnbackupbrowse_Click"))
        Assert.Equal(Path.GetTempPath(), frm.txtdirectory.Text)
    End Sub

    ''' <summary>The company's name and TIN, a local sale of 1000 at 4% and a local purchase of 1000 at 12.5% on 10 May 2024.</summary>
    Private Shared Sub Bills()
        Dim ac As New accountcls
        ac.executenonquery("update company set name='Sri Medicals', address1='2 Main Road', tin_no='TIN77'")
        Dim day As Double = New Date(2024, 5, 10).ToOADate
        ac.executenonquery("insert into heads (head,ob,obtype,group_name) values ('Ravi Stores',0,'DB','Sundry Debtors')")
        ac.executenonquery("insert into heads (head,ob,obtype,group_name) values ('Medi Distributors',0,'CR','Sundry Creditors')")
        ac.executenonquery("insert into sales_details (bill_no,bill_dt,head,type) values ('1'," & day & ",'Ravi Stores','S')")
        ac.executenonquery("insert into sales_invoice (bill_no,bill_dt,item,qty,rate,vat_per,vat_amt,discount,type) values ('1'," & day & ",'Paracetamol',10,100,4,40,0,'S')")
        ac.executenonquery("insert into purchase_details (bill_no,bill_dt,head,type) values ('P1'," & day & ",'Medi Distributors','P')")
        ac.executenonquery("insert into purchase_invoice (bill_no,bill_dt,head,item,qty,rate,lc,vat_per,vat_amt,type) values ('P1'," & day & ",'Medi Distributors','Paracetamol',20,50,50,12.5,125,'P')")
    End Sub

    <Fact>
    Public Sub VatFormsPutsTheTotalsInPlaceOfThePlaceholders()
        Bills()
        ' The template is copied from the current folder, as when the program is started in its own.
        Dim current As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = ProgramFolder
        Answering(Sub(f)
                      If TypeOf f Is frmdtrange Then
                          CType(f, frmdtrange).dtfrom.Value = New Date(2024, 4, 1)
                          CType(f, frmdtrange).dtto.Value = New Date(2024, 6, 30)
                          f.Close()
                      End If
                  End Sub, Sub() Call New frmreport().vat_forms())
        Environment.CurrentDirectory = current
        Dim sheet As HSSFSheet
        Dim saved As String = Path.Combine(Application.StartupPath, "Vat_Computation.xls")
        Using s As Stream = File.OpenRead(saved)
            sheet = New HSSFWorkbook(s).GetSheetAt(0)
        End Using
        File.Delete(saved)
        Dim cell = Function(r As Integer, c As Integer) sheet.GetRow(r).GetCell(c).StringCellValue
        Assert.Equal("Sri Medicals 2 Main Road", cell(3, 2))
        Assert.Equal("TIN77", cell(2, 2))
        Assert.Equal(1000, Val(cell(6, 3)))
        Assert.Equal(40, Val(cell(6, 4)))
        Assert.Equal(1000, Val(cell(21, 3)))
        Assert.Equal(125, Val(cell(21, 4)))
        Assert.Equal(40, Val(cell(18, 4)))
        Assert.Equal(125, Val(cell(26, 4)))
        ' Net tax: output tax less input tax.
        Assert.Equal(-85, Val(cell(35, 4)))
    End Sub

    <Fact>
    Public Sub VatSummaryPreviewShowsTheGrid()
        Bills()
        Dim frm As New frmvatsummary_repo
        frm.Show()
        Click(frm, "btnpreview_Click")
        Dim text As String = Previewed(Sub() Click(frm, "Menupreview_Click"))
        frm.Dispose()
        Assert.StartsWith("Sri Medicals|2 Main Road|", text)
        Assert.Contains("|1,000.00|40.00|", text)
        Assert.Contains("|1,000.00|125.00|", text)
    End Sub

    <Fact>
    Public Sub TrialBalancePreviewShowsTheLedgers()
        Call New accountcls().executenonquery("insert into heads (head,ob,obtype,group_name) values ('Furniture',1500,'DB','Fixed Assets')")
        Dim frm As New frmtrial_balance
        frm.Show()
        frm.extract()
        Dim text As String = Previewed(Sub() frm.print_repo())
        frm.Dispose()
        Assert.Contains("|Furniture|Fixed Assets|1,500.00|", text)
    End Sub

    <Fact>
    Public Sub ReceiptSavedPrintsItsVoucher()
        Dim ac As New accountcls
        ac.executenonquery("update defaults set vraprint=false, vraprintpreview=true")
        ac.executenonquery("insert into heads (head,ob,obtype,group_name) values ('Sales',0,'CR','SALES')")
        procedure.work_place = Path.GetTempPath()
        Dim frm As New frmvra
        frm.Show()
        Click(frm, "chkreceipt_Click")
        ' Print Voucher is turned on in Settings > Defaults while the voucher window stays open.
        Dim settings As New frmproperty
        settings.Show()
        settings.chkvraprint.Checked = True
        Answering(AddressOf Yes, Sub() Click(settings, "btndefaultapply_Click"))
        settings.Dispose()
        Click(frm, "chkreceipt_Click")
        frm.cmbby.Text = "CASH"
        frm.flexGrid_rp.Rows.Count = 2
        frm.flexGrid_rp(1, 0) = "Sales"
        frm.flexGrid_rp(1, 1) = 250
        frm.caltamt()
        Dim text As String = Previewed(Sub() Click(frm, "btnsave_Click"))
        frm.Dispose()
        Assert.Contains("Receipt|No. 1|Date: 10-06-2024|", text)
        Assert.Contains("|Sales|250.00|Total|250.00|", text)
    End Sub

    <Fact>
    Public Sub RegistrationOfACompanyWithoutANameRefusesAnInvalidEntry()
        ' A new company has no name until Settings gives it one; an entry that is not a registration
        ' is refused as for a named company.
        Assert.False(procedure.checkvalidity("", New String("x"c, 40)))
    End Sub

    <Fact>
    Public Sub RegistrationRefusesAZipWithoutTheRegistrationEntry()
        Dim file As String = Path.GetTempFileName()
        Using z As ZipFile = ZipFile.Create(file)
            z.BeginUpdate()
            z.Add(New StaticDiskDataSource(company), "other.txt")
            z.CommitUpdate()
        End Using
        Dim captions As New List(Of String)
        ' The file dialog is given the file and opened; the message boxes' captions are kept.
        Answering(Sub(f)
                      Dim open = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open")
                      If open Is Nothing Then
                          captions.Add(f.Text)
                      Else
                          f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                          open.PerformClick()
                      End If
                  End Sub, Sub() procedure.company_register("Sri Medicals"))
        Assert.Equal({"Verify"}, captions)
        Dim r = New accountcls().selectsql("select company_meta from company")
        r.Read()
        Assert.True(IsDBNull(r("company_meta")))
        r.Close()
    End Sub
End Class
