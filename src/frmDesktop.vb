Public Class frmDesktop
   Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

   End Sub

#End Region

   Private Sub Menuproperty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuproperty.Click
      Dim FRMOBJ As New frmproperty
      With FRMOBJ
         .Owner = Me
         .ShowDialog()
         .Dispose()
      End With
   End Sub

   Private Sub Menuopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuopen.Click
      Dim savedLocation As String
      savedLocation = capfile_location
      ' open_company_file may change capfile_location even when it fails, so the saved path is put
      ' back and the previous company file stays current after a failed or cancelled open.
      If Not open_company_file() Then
         capfile_location = savedLocation
      End If
      savedLocation = Nothing
   End Sub

   Private Sub frmDesktop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Set only once, at load, so the date shown does not roll over if the program stays open
      ' past midnight.
      lbltoday.Text = Format(Now, "Long Date")
   End Sub

   Private Sub lbltophead_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lbltophead.Paint
      Embosstext_select(lbltophead, e)
   End Sub


   Private Sub frmDesktop_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
      ' Re-read from login_date on every activation (Mono raises Activated, not Enter, for an MDI
      ' child) and when the Login Date dialog closes, so the label stays in step with the login date.
      lbllentrydate.Text = Format(login_date, "dd-MM-yyyy")

   End Sub

   Private Sub lblsoftwarename_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblsoftwarename.Paint
      BrushText_select(lblsoftwarename, e)
   End Sub
   Private Sub lblver_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblver.Paint
      BrushText_select(lblver, e)
   End Sub
   Private Sub btnlogin_date_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlogin_date.Click
      Dim frmlogin_dateobj As New frmlogin_date
      frmlogin_dateobj.ShowDialog()
      frmlogin_dateobj = Nothing
      ' The desktop stays the active child over the dialog, so no Activated follows it.
      frmDesktop_Enter(sender, e)

   End Sub

   Private Sub lbltrialver_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbltrialver.LinkClicked
      Dim frmobj As New frmunlock
      ' The unlock dialog gets the company name as displayed in lblcompany.
      frmobj.company = lblcompany.Text
      frmobj.ShowDialog()
   End Sub
End Class
