' Base for a settings object whose values live in the shared DBReg store reached through
' MyHub.mBase, filed under the object's mPropertyClass GUID. The typed getValue overloads pass the
' GUID's string form, a name, a default and a grade, with allGrade as the default grade; setValue
' passes the GUID itself. ready runs init and then load, and saveToDB persists the whole store and
' then notifies listeners. MyHub.mBase and its mDBReg must exist before any read or write.
Imports System
Imports System.ComponentModel
''' <summary>
''' 用于全局的属性
''' </summary>
Public MustInherit Class PropertyBase
    Implements System.ComponentModel.INotifyPropertyChanged
    Implements IDisposable

    ''' <summary>
    ''' Must be assigned before any getValue or setValue, since every call keys the store by it.
    ''' </summary>
    Public mPropertyClass As Guid

    ' Overridable rather than MustOverride: the output module's MyProperty (DalnoLix.TankMonitorFacade) loads and saves
    ' through functions of its own (ready, load and save returning a SuccessFailResult).
    Public Overridable Sub init()
    End Sub
    Public Overridable Sub load()
    End Sub

    Public Overridable Sub save()
    End Sub

    ''' <summary>
    ''' Makes the settings ready: init, then load.
    ''' </summary>
    Public Overridable Function ready() As SuccessFailResult
        ' init runs first so whatever it prepares is in place before load reads; the result is
        ' success whenever neither step throws, as neither returns a result of its own.
        init()
        load()
        Return SuccessFailResult.mSuccess
    End Function

#Region "读取"
    Public Function getValue(ByVal name As String, ByVal defaultValue As String) As String
        Return Me.getValue(name, defaultValue, DBReg.GradeEnum.allGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As Double) As Double
        Return Me.getValue(name, defaultValue, DBReg.GradeEnum.allGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As Boolean) As Boolean
        Return Me.getValue(name, defaultValue, DBReg.GradeEnum.allGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As Integer) As Integer
        Return Me.getValue(name, defaultValue, DBReg.GradeEnum.allGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As String, eGrade As DBReg.GradeEnum) As String
        Return MyHub.mBase.mDBReg.getValue(Me.mPropertyClass.ToString, name, defaultValue, eGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As Double, eGrade As DBReg.GradeEnum) As Double
        Return MyHub.mBase.mDBReg.getValue(Me.mPropertyClass.ToString, name, defaultValue, eGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As Boolean, eGrade As DBReg.GradeEnum) As Boolean
        Return MyHub.mBase.mDBReg.getValue(Me.mPropertyClass.ToString, name, defaultValue, eGrade)
    End Function

    Public Function getValue(ByVal name As String, ByVal defaultValue As Integer, eGrade As DBReg.GradeEnum) As Integer
        Return MyHub.mBase.mDBReg.getValue(Me.mPropertyClass.ToString, name, defaultValue, eGrade)
    End Function

    ''' <summary>
    ''' The Long default travels as text through the String overload of the store, and CLng converts
    ''' the answer back, throwing InvalidCastException if the stored text is not numeric.
    ''' </summary>
    Public Function getValue(ByVal name As String, ByVal defaultValue As Long, eGrade As DBReg.GradeEnum) As Long
        Return CLng(MyHub.mBase.mDBReg.getValue(Me.mPropertyClass.ToString, name, defaultValue.ToString, eGrade))
    End Function

#End Region

    Public Sub setValue(pName As String, pValue As Object, eGrade As DBReg.GradeEnum)
        MyHub.mBase.mDBReg.setValue(Me.mPropertyClass, pName, pValue, eGrade)
    End Sub

    Public Sub setValue(ByVal pName As String, pValue As Object)
        Me.setValue(pName, pValue, DBReg.GradeEnum.allGrade)
    End Sub

    Protected Function saveToDB() As SuccessFailResult
        MyHub.mBase.mDBReg.save()
        ' An empty property name tells INotifyPropertyChanged listeners that every property may
        ' have changed, so bound views refresh all fields after the save.
        SendPropertyChanged(String.Empty)
        Return SuccessFailResult.mSuccess
    End Function

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Clearing the delegate detaches every subscriber, so this object holds no references to
        ' its listeners and raises nothing afterwards.
        PropertyChangedEvent = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    Public Event PropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    Protected Overridable Sub SendPropertyChanged(propertyName As String)
        ' Skips building the event arguments when no one is subscribed.
        If PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If

    End Sub

End Class
