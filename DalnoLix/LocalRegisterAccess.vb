' Reads and writes settings in the Windows registry under one section key, optionally split into
' subkeys named after a class string or a module enum member. Reads use Registry.GetValue with a
' full key path, except the two-argument getValue, which opens the section below mRootKey when one
' is set. Writes always use the full path, and Registry.SetValue creates any missing key.
' mSectionKey falls back to a fixed machine-wide path whenever it is empty, and the ExtendAssembly
' and AddIns paths are built from it.
Imports System
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class LocalRegisterAccess
    Implements IArm


    ''' <summary>
    ''' Optional base used only by the two-argument getValue; when Nothing, that read falls back to
    ''' the full-path lookup like the others.
    ''' </summary>
    Private _rootKey As RegistryKey

    Public Property mRootKey() As RegistryKey
        Get
            Return _rootKey
        End Get
        Set(ByVal value As RegistryKey)
            _rootKey = value
        End Set
    End Property

    ''' <summary>
    ''' Registry.GetValue returns Nothing when the key path itself is missing, and defaultValue when
    ''' the key exists without the value, so the Nothing test below gives callers the default in
    ''' both cases.
    ''' </summary>
    Public Function getValue(ByVal pClass As String, valueName As String, defaultValue As Object) As Object
        Dim tempsubKey As String = Me.mSectionKey & "\" & pClass
        Dim temp As Object = Registry.GetValue(tempsubKey, valueName, defaultValue)
        If temp Is Nothing Then
            Return defaultValue
        Else
            Return temp
        End If
    End Function

    ''' <summary>
    ''' The enum member's name, via ToString, becomes the subkey under the section, exactly as a
    ''' class string would.
    ''' </summary>
    Public Function getValue(ByVal pModule As ExtendModuleEnum, valueName As String, defaultValue As Object) As Object
        Return Me.getValue(pModule.ToString, valueName, defaultValue)
    End Function

    Public Function getValue(valueName As String, defaultValue As Object) As Object
        Dim temp As Object
        If _rootKey IsNot Nothing Then
            ' Here mSectionKey is opened relative to the root key; a missing subkey falls to
            ' defaultValue, and Using releases the opened handle.
            Using sectionKey As RegistryKey = _rootKey.OpenSubKey(mSectionKey)
                If sectionKey IsNot Nothing Then
                    temp = sectionKey.GetValue(valueName, defaultValue)
                Else
                    temp = defaultValue
                End If
            End Using
        Else
            temp = Registry.GetValue(mSectionKey, valueName, defaultValue)
        End If

        If temp Is Nothing Then
            Return defaultValue
        Else
            Return temp
        End If
    End Function

    ''' <summary>
    ''' Always writes through the full section path, whether or not mRootKey is set.
    ''' </summary>
    Public Sub setValue(valueName As String, theValue As Object)
        My.Computer.Registry.SetValue(mSectionKey, valueName, theValue)
    End Sub

    Public Sub setValue(ByVal pClass As String, valueName As String, theValue As Object)
        Dim tempsubKey As String = Me.mSectionKey & "\" & pClass
        My.Computer.Registry.SetValue(tempsubKey, valueName, theValue)
    End Sub

    Public Sub setValue(ByVal pModule As ExtendModuleEnum, valueName As String, theValue As Object)
        setValue(pModule.ToString, valueName, theValue)
    End Sub

    Public Function haveRegistry(valueName As String) As Boolean
        ' Passing Nothing as the default makes the result True only when the value itself exists
        ' under the section.
        Return My.Computer.Registry.GetValue(mSectionKey, valueName, Nothing) IsNot Nothing
    End Function

    Private _SectionKey As String = String.Empty
    Public Property mSectionKey() As String
        Get
            ' The section that the export executor names (its setting mainAppRegKeyLNG), so that both
            ' programs keep one machine GID; setting it to an empty string restores this default.
            If String.IsNullOrEmpty(_SectionKey) Then
                _SectionKey = "HKEY_LOCAL_MACHINE\SOFTWARE\Pelvotro\Entis LNG"
            End If

            Return _SectionKey
        End Get
        Set(ByVal value As String)
            _SectionKey = value
        End Set
    End Property


    Public ReadOnly Property mExtendModuleRegKey As String
        Get
            Return Me.mSectionKey & "\" & "ExtendAssembly"
        End Get
    End Property

    ''' <summary>
    ''' The switches of the plug-ins and add-ins, one value per name (the add-ins options page).
    ''' </summary>
    Public ReadOnly Property mAddInsRegKey As String
        Get
            Return Me.mSectionKey & "\" & "AddIns"
        End Get
    End Property

    Public Function init() As Boolean Implements IArm.init

    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean = False ' 检测冗余的调用

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then

        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请不要更改此代码。将清理代码放入上面的 Dispose(ByVal disposing As Boolean)中。  
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
