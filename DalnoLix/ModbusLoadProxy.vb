''' <summary>
''' Supplies the numeric data types a Modbus value may have, as ValueObject lists that pair a
''' display name with the type's full name, and tells how many 16-bit registers each type occupies.
''' mOne is a shared instance. loadModbusDataType fills the list inherited from DBLoadProxy, while
''' the other loaders build a new list on every call. haveDataType checks a type against the
''' loadDataType list.
''' </summary>
Public Class ModbusLoadProxy
    Inherits DBLoadProxy
    Public Shared mOne As New ModbusLoadProxy

    Public Function loadDataType() As List(Of ValueObject)
        Dim tListSource As New List(Of ValueObject)
        tListSource.Add(New ValueObject("Byte", GetType(Byte).FullName))
        tListSource.Add(New ValueObject("Int16", GetType(Int16).FullName))
        tListSource.Add(New ValueObject("UInt16", GetType(UInt16).FullName))
        tListSource.Add(New ValueObject("Int32", GetType(Int32).FullName))
        tListSource.Add(New ValueObject("UInt32", GetType(UInt32).FullName))
        tListSource.Add(New ValueObject("Int64", GetType(Int64).FullName))
        tListSource.Add(New ValueObject("UInt64", GetType(UInt64).FullName))
        tListSource.Add(New ValueObject("Single", GetType(Single).FullName))
        tListSource.Add(New ValueObject("Double", GetType(Double).FullName))
        tListSource.Add(New ValueObject("Boolean", GetType(Boolean).FullName))

        Return tListSource
    End Function

    ''' <summary>
    ''' Adds through the inherited add method and returns the inherited mList rather than a fresh
    ''' list.
    ''' </summary>
    Public Function loadModbusDataType() As List(Of ValueObject)
        add("Byte", GetType(Byte).FullName)
        add("Int16", GetType(Int16).FullName)
        add("UInt16", GetType(UInt16).FullName)
        add("Int32", GetType(Int32).FullName)
        add("UInt32", GetType(UInt32).FullName)
        add("Int64", GetType(Int64).FullName)
        add("UInt64", GetType(UInt64).FullName)
        add("Single", GetType(Single).FullName)
        add("Double", GetType(Double).FullName)
        add("Boolean", GetType(Boolean).FullName)

        Return mList
    End Function

    ''' <summary>
    ''' Returns the register count for a type's full name: 1 for Byte, Int16, UInt16 and Boolean; 2
    ''' for the 32-bit types and Single; 4 for the 64-bit types and Double. For example,
    ''' System.Double gives 4 registers, or 8 bytes. Unknown names also give 1.
    ''' </summary>
    Public Shared Function getDataTypeLength(ByVal pTypeFullName As String) As Integer
        Select Case pTypeFullName
            Case GetType(Byte).FullName
                Return 1
            Case GetType(Int16).FullName
                Return 1
            Case GetType(UInt16).FullName
                Return 1
            Case GetType(Int32).FullName
                Return 2
            Case GetType(UInt32).FullName
                Return 2
            Case GetType(Int64).FullName
                Return 4
            Case GetType(UInt64).FullName
                Return 4
            Case GetType(Single).FullName
                Return 2
            Case GetType(Double).FullName
                Return 4
            Case GetType(Boolean).FullName
                Return 1
        End Select
        Return 1
    End Function

    ''' <summary>
    ''' Same as loadDataType but without Single and Double. Type.ToString yields the same full names
    ''' for these types.
    ''' </summary>
    Public Function loadIntDataType() As List(Of ValueObject)
        Dim tListSource As New List(Of ValueObject)
        tListSource.Add(New ValueObject("Byte", GetType(Byte).ToString))
        tListSource.Add(New ValueObject("Int16", GetType(Int16).ToString))
        tListSource.Add(New ValueObject("UInt16", GetType(UInt16).ToString))
        tListSource.Add(New ValueObject("Int32", GetType(Int32).ToString))
        tListSource.Add(New ValueObject("UInt32", GetType(UInt32).ToString))
        tListSource.Add(New ValueObject("Int64", GetType(Int64).ToString))
        tListSource.Add(New ValueObject("UInt64", GetType(UInt64).ToString))
        tListSource.Add(New ValueObject("Boolean", GetType(Boolean).ToString))

        Return tListSource
    End Function

    Public Function haveDataType(ByVal pType As Type) As Boolean
        Dim tListSource As List(Of ValueObject) = loadDataType()
        For Each tTypeString As ValueObject In tListSource
            ' Compares by the type's string name, so the result is true only for the ten types
            ' that loadDataType lists.
            If tTypeString.theValue.ToString = pType.ToString Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
