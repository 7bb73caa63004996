' Bindable item exposing a display text and an untyped value.
Option Explicit On
Option Strict On
Option Infer On
Public Interface IBindingItem

    ReadOnly Property mBindText As String
    ReadOnly Property mBindValue As Object
End Interface
