' Attribute that gives a property or field a caption resolved through resources, a default checked
' state, and a default wave value that stays 1.0 unless set. The longer constructors chain to the
' shorter ones, so every caption passes through setText.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Lorvinix.Device.Gauge.Contract
Imports Lorvinix.Device.Gauge.Contract.V1
Imports Lorvinix.ShareModule

<AttributeUsage(AttributeTargets.Property Or AttributeTargets.Field)>
Public Class StillMonitorFieldAttribute
    Inherits Attribute


    Public mCaption As String

    Public mDefaultChecked As Boolean = False
    Public mDefaultWaveValue As Double = 1.0

    Public Sub New(pCaption As String)
        setText(pCaption)
    End Sub

    Public Sub New(pCaption As String, pDefaultChekced As Boolean)
        Me.New(pCaption)
        mDefaultChecked = pDefaultChekced
    End Sub

    Public Sub New(pCaption As String, pDefaultChekced As Boolean, pDefaultWaveValue As Double)
        Me.New(pCaption, pDefaultChekced)
        mDefaultWaveValue = pDefaultWaveValue
    End Sub

    ''' <summary>
    ''' If the result is any other type, DirectCast throws InvalidCastException and the attribute
    ''' cannot be constructed.
    ''' </summary>
    Private Sub setText(pText As String)
        ' replaceByRS hands back a SuccessFailResult(Of String).
        mCaption = DirectCast(ResourceHelper.replaceByRS(GetType(RSTankGaugeEntity), pText, Nothing), SuccessFailResult(Of String)).mValue
    End Sub


End Class
