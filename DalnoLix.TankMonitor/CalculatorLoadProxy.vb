''' <summary>
''' Supplies data through DBLoadProxy: it fills a list control with product classes and looks up a
''' goods record by product name. The lookup uses a typed table adapter on the shared mBase
''' connection.
''' </summary>
Public Class CalculatorLoadProxy
    Inherits DBLoadProxy
    Public Sub New()

    End Sub


    ''' <summary>
    ''' 加载油品种类
    ''' </summary>
    Public Sub loadOilClass(ByVal pListControl As System.Windows.Forms.ListControl)
        bindControl(pListControl)
        Dim mEnumProvider As DalnoLix.Entity.EnumProvider
        mEnumProvider = New DalnoLix.Entity.EnumProvider
        pListControl.DataSource = mEnumProvider.getProductClass()
    End Sub
    ''' <summary>
    ''' 根据油品名称获取油品类型
    ''' </summary>
    Public Function getProductRowByProductName(ByVal pProductName As String) As DSArcGoodsInfos.ArcGoodsInfosRow
        Dim mData As DSArcGoodsInfos.ArcGoodsInfosDataTable
        mData = New DSArcGoodsInfos.ArcGoodsInfosDataTable
        Dim mTa As DSArcGoodsInfosTableAdapters.ArcGoodsInfosTableAdapter
        mTa = New DSArcGoodsInfosTableAdapters.ArcGoodsInfosTableAdapter
        mTa.Connection = mBase.connection
        Try
            mTa.fillByGoodsID(mData, pProductName)
            If mData.Count = 0 Then
                Return Nothing
            Else
                Return mData(0)
            End If
        Catch ex As Exception
            mBase.mDebugLog.writerError("CalculatorLoadProxy.getOilClassByProductName", ex)
            Return Nothing
        End Try


    End Function
End Class
