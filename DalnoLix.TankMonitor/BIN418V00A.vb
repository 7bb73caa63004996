Partial Public Class BIN418V00A

End Class
