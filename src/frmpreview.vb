''' <summary>
''' Holds no code; sales bill printing renders and shows its report controls.
''' </summary>
Public Class frmpreview

End Class
