' Data access for ModbusItemDefault records through DbArmorBase, connecting with the connection
' string held in MyHub.mBase.
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.Query
Imports DalnoLix.Entity
Public Class ModbusItemDefaultDA
    Inherits DbArmorBase(Of ModbusItemDefault)

    ''' <summary>
    ''' Ignores pCreaterType and always returns a new, default ModbusItemDefault.
    ''' </summary>
    Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As ModbusItemDefault
        Return New ModbusItemDefault()
    End Function

    Sub New()
        MyBase.New(CType(2, SupportDb), MyHub.mBase.connectionString)
    End Sub
End Class
