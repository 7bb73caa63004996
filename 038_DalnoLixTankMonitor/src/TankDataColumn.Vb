Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Class TankDataColumn
    Private Shared _AlertEntityInfos As List(Of ValueObject(Of String))

    Public Shared Function getCaptionByFieldName(ByVal pFieldName As String) As String

        If _AlertEntityInfos Is Nothing Then _AlertEntityInfos = getAlertEntityInfos()

        Dim lTemp = _AlertEntityInfos.Find(Function(p) p.mValue = pFieldName)
        If lTemp IsNot Nothing Then
            Return lTemp.mText
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' 获取应该警报的字段
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getAlertEntityInfos() As List(Of ValueObject(Of String))

        Dim lPProperties As Reflection.PropertyInfo() = GetType(TankData).GetProperties()

        Dim lResult = New List(Of ValueObject(Of String))

        Dim lDisplayNameAttr As ComponentModel.DisplayNameAttribute
        Dim lReportFieldAttr As ATUnitAttribute

        For Each lPropertyInfo As Reflection.PropertyInfo In lPProperties

            If lPropertyInfo.IsDefined(GetType(ATAlertFieldAttribute), True) AndAlso lPropertyInfo.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) AndAlso lPropertyInfo.IsDefined(GetType(ATUnitAttribute), True) Then
                lDisplayNameAttr = CType(Attribute.GetCustomAttribute(lPropertyInfo, GetType(ComponentModel.DisplayNameAttribute)), ComponentModel.DisplayNameAttribute)
                lReportFieldAttr = CType(Attribute.GetCustomAttribute(lPropertyInfo, GetType(ATUnitAttribute)), ATUnitAttribute)

                Dim lCaption = lDisplayNameAttr.DisplayName

                If lReportFieldAttr.mUnitClass <> DalnoLix.ShareModuleV201.EMUnitClass.mNoUnit Then
                    lCaption = lCaption & "(" & CType(MyHub.mModuleMain.mUnitManager, UnitManagerBase).getDefaultUnitText(lReportFieldAttr.mUnitClass, "") & ")"
                End If

                lResult.Add(New ValueObject(Of String)(lCaption, lPropertyInfo.Name))
            End If

        Next

        Return lResult

    End Function

End Class
