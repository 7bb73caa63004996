' Reads product rows through the DbArmorBase layer. getProductList returns natural-state rows
' whose class is in EnumProvider.getProductClassList. The modify variants drop the state filter,
' and one filters on a single class instead. Conditions are added to the instance's mDBAgent
' without clearing it first.
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Public Class ProductDBAccess
    Inherits DbArmorBase(Of ProductEntity)
    Public Overrides Function getEmptyData(Optional ByVal pCreaterType As Object = Nothing) As ProductEntity
        Return New ProductEntity
    End Function
    Sub New()
        MyBase.New(SupportDb.SqlServer, MyHub.mBase.connectionString)
    End Sub
    ''' <summary>
    ''' 获取产品列表
    ''' </summary>
    Public Function getProductListB() As Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.ProductEntity)
        ' Wraps the getProductList result in a DBList.
        Return New Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.ProductEntity)(getProductList)
    End Function
  
    Public Function getProductList() As List(Of ProductEntity)
        mDBAgent.addCondition2("State", CompareType.Equal, StatusEnum.g_eNatural, "状态")
        mDBAgent.addCondition2("GoodsType", CompareType.In, EnumProvider.getProductClassList, "")
        Return mFunctions.getListByOuterCondition
    End Function

    ''' <summary>
    ''' 获取产品列表
    ''' </summary>
    Public Function getModifyProductList() As List(Of ProductEntity)
        ' No State filter is used, so products in any state are returned.
        mDBAgent.addCondition2("GoodsType", CompareType.In, EnumProvider.getProductClassList, "")
        Return mFunctions.getDBListByOuterCondition()
    End Function
    ''' <summary>
    ''' 获取产品列表
    ''' </summary>
    Public Function getModifyProductListByClass(ByVal pClass As EnumProductClass) As List(Of ProductEntity)
        ' nullOrAll adds no condition at all, so this also skips the getProductClassList filter
        ' that getModifyProductList applies.
        If pClass <> EnumProductClass.nullOrAll Then
            mDBAgent.addCondition2("GoodsType", CompareType.Equal, pClass, "")
        End If

        Return mFunctions.getDBListByOuterCondition
    End Function

End Class
