''' <summary>
''' An empty class that declares no fields, methods or behavior.
''' </summary>
Public Class UCFlowConfig

End Class
