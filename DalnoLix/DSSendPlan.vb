Partial Class DSSendPlan
    Partial Public Class SendCarFormDataTable

    End Class

End Class
