''' <summary>
''' The fonts of the main window (status bar, ribbon titles, big caption), each grown by the global
''' font size adjustment.
''' </summary>
Public Class MyFont
    Private ReadOnly _BaseStatusFont As New Font("Microsoft Sans Serif", 9.0!)
    Private ReadOnly _BaseIconTitleFont As New Font("Microsoft Sans Serif", 9.0!)
    Private ReadOnly _BaseBigCaptionFont As New Font("Microsoft Sans Serif", 16.0!, FontStyle.Bold)

    Private Shared ReadOnly Property mAdjust As Integer
        Get
            If MyHub.mBase.mGlobalProperty Is Nothing Then Return 0
            Return MyHub.mBase.mGlobalProperty.fontSizeAdjust
        End Get
    End Property

    Public ReadOnly Property mStatusFont As Font
        Get
            Return FontHelper.adjustFontSize(_BaseStatusFont, mAdjust)
        End Get
    End Property

    Public ReadOnly Property mIconTitleFont As Font
        Get
            Return FontHelper.adjustFontSize(_BaseIconTitleFont, mAdjust)
        End Get
    End Property

    Public ReadOnly Property mBigCaptionFont As Font
        Get
            Return FontHelper.adjustFontSize(_BaseBigCaptionFont, mAdjust)
        End Get
    End Property
End Class
