Imports System.ComponentModel


Partial Public Class Config_AlertFilter
    Implements INotifyPropertyChanging
    Implements INotifyPropertyChanged
    Public Sub New(entity As Config_AlertFilter)
        MyBase.New()
        If entity Is Nothing Then
            Return
        End If
        Me.mID = entity.mID
        Me.mGID = entity.mGID
        Me.fEstablishDate = entity.fEstablishDate
        Me.fUserID = entity.fUserID
        Me.fDescription = entity.fDescription
        Me.fObject = entity.fObject
        Me.fAlertItem = entity.fAlertItem

        Me.fEstablishDate = entity.fEstablishDate
        Me.fUserID = entity.fUserID
    End Sub
End Class
