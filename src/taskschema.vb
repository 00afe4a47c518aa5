Partial Public Class taskschema
    Inherits DataSet
End Class
