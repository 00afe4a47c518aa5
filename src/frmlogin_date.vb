''' <summary>
''' Lets the user change the session's login date with a date picker limited to one year starting at
''' fyear. The picker opens at the current login_date. Enter stores the chosen date in login_date,
''' refreshes the status bar and closes the form. Escape closes it without changing anything.
''' </summary>
Public Class frmlogin_date
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmlogin_date_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub frmlogin_date_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.login_dt.Value = login_date
        Me.login_dt.MinDate = fyear
        Me.login_dt.MaxDate = fyear.AddYears(1).AddDays(-1)
    End Sub

    Private Sub login_dt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles login_dt.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            login_date = Me.login_dt.Value
            set_statusbar_logingdate()
            Me.Close()
        End If
    End Sub
End Class
