''' <summary>
''' The SQL Server column type that holds a value of a .NET type, as the export configuration shows
''' it beside the length (Lorvinix.DBProxy.DataTypeCheck.getTypeLength).
''' </summary>
Public Class DataTypeAgent

    Public Shared Function getFieldTypeName(pType As Type) As String
        Dim lType As Type = If(Nullable.GetUnderlyingType(pType), pType)
        If lType.IsEnum Then lType = [Enum].GetUnderlyingType(lType)
        If lType Is GetType(Guid) Then Return "uniqueidentifier"
        Select Case Type.GetTypeCode(lType)
            Case TypeCode.Boolean
                Return "bit"
            Case TypeCode.Byte, TypeCode.SByte
                Return "tinyint"
            Case TypeCode.Int16, TypeCode.UInt16
                Return "smallint"
            Case TypeCode.Int32, TypeCode.UInt32
                Return "int"
            Case TypeCode.Int64, TypeCode.UInt64
                Return "bigint"
            Case TypeCode.Single
                Return "real"
            Case TypeCode.Double
                Return "float"
            Case TypeCode.Decimal
                Return "decimal"
            Case TypeCode.DateTime
                Return "datetime"
            Case Else
                Return "nvarchar"
        End Select
    End Function
End Class
