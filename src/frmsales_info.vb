Public Class frmsales_info
End Class
