''' <summary>
''' Shows a modal prompt that checks typed text against a password passed in by the caller. The
''' overloaded ShowDialog stores that password, then opens the form; pressing Enter in the text box
''' compares the trimmed input and closes the form on a match or after the third try, and Escape
''' closes it at any time.
''' </summary>
Public Class frmpassword

    Inherits System.Windows.Forms.Form
    Dim mypsw As String
    Dim tryed As Int16 = 0
    Private Sub txtpassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpassword.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            tryed = tryed + 1
            ' Trimming means surrounding spaces in the typed text still match.
            If Trim(txtpassword.Text) <> mypsw Then
                MsgBox("Invalid Passowrd", MsgBoxStyle.Question, "Message")
                txtpassword.SelectAll()
                txtpassword.Focus()
            Else
                Me.Close()
            End If
            ' Every Enter counts, so the third wrong entry (tryed = 3) closes the form anyway.
            If tryed > 2 Then
                Me.Close()
            End If
        End If
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
     
    End Sub
    Public Overloads Sub ShowDialog(ByVal psw As String)
       
        ' Set before the modal loop starts, because the KeyPress handler compares against it.
        mypsw = psw
        txtpassword.Focus()
        Me.ShowDialog()
        Application.DoEvents()
    End Sub

    Private Sub frmpassword_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtpassword.Focus()

    End Sub

    Private Sub frmpassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
End Class
