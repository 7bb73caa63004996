''' <summary>
''' An empty class that declares no fields, properties, methods or constructors of its own.
''' </summary>
Public Class RSTankGaugeEntityTemp

End Class
