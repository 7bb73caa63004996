Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity

Public Class TankDataColumn
    Private Shared _AlertEntityInfos As List(Of Lorvinix.ShareModule.ValueObject(Of String))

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
    Public Shared Function getAlertEntityInfos() As List(Of Lorvinix.ShareModule.ValueObject(Of String))

        Dim lPProperties As Reflection.PropertyInfo() = GetType(TankData).GetProperties()

        Dim lResult = New List(Of Lorvinix.ShareModule.ValueObject(Of String))

        Dim lDisplayNameAttr As ComponentModel.DisplayNameAttribute
        Dim lReportFieldAttr As DalnoLix.Entity.ATUnitAttribute

        For Each lPropertyInfo As Reflection.PropertyInfo In lPProperties

            If lPropertyInfo.IsDefined(GetType(DalnoLix.Entity.ATAlertFieldAttribute), True) AndAlso lPropertyInfo.IsDefined(GetType(System.ComponentModel.DisplayNameAttribute), True) AndAlso lPropertyInfo.IsDefined(GetType(DalnoLix.Entity.ATUnitAttribute), True) Then
                lDisplayNameAttr = CType(Attribute.GetCustomAttribute(lPropertyInfo, GetType(ComponentModel.DisplayNameAttribute)), ComponentModel.DisplayNameAttribute)
                lReportFieldAttr = CType(Attribute.GetCustomAttribute(lPropertyInfo, GetType(DalnoLix.Entity.ATUnitAttribute)), DalnoLix.Entity.ATUnitAttribute)

                Dim lCaption = lDisplayNameAttr.DisplayName

                If lReportFieldAttr.mUnitClass <> DalnoLix.Contracts.Base.EMUnitClass.mNoUnit Then
                    lCaption = lCaption & "(" & CType(MyHub.mModuleMain.mUnitManager, DalnoLix.ShareModule.UnitManagerBase).getDefaultUnitText(lReportFieldAttr.mUnitClass, "") & ")"
                End If

                lResult.Add(New Lorvinix.ShareModule.ValueObject(Of String)(lCaption, lPropertyInfo.Name))
            End If

        Next

        Return lResult

    End Function

End Class
