' Lists the managed .dll and .exe assemblies under the application's Plugins folder that carry the
' cPluginTrademark trademark and a product name, and lets the user switch each one on or off. The
' rows go into the AssemblyInfo table of dsAssembly. The Load event calls loadData, which fills
' the table from assembly attributes and the local register and then sets mLoaded. saveData writes
' each row's switch back under mExtendModuleRegKey, keyed by product name, but only after mLoaded
' is set.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Public Class FrmOptionExtend
    Implements IFormPart

    Private _Loaded As Boolean = False

    Public Event changed As EventHandler Implements IFormPart.changed

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPart.checkControl
        If Me.DesignMode = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True; if pThrowException is set, an exception in the Try block is rethrown instead
    ''' of returning False.
    ''' </summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean Implements IFormPart.checkReady
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function
    Public Sub loadData() Implements IFormPart.loadData
        loadExtendList()
        ' This is set only after the list is built, so saveData and the change handlers ignore
        ' anything that happens before that.
        mLoaded = True
    End Sub

    Private Sub loadExtendList()
        Dim mPluginDirPath As String = My.Application.Info.DirectoryPath + "\Plugins"
        ' The search goes into subfolders, and the Plugins folder must exist because GetFiles
        ' throws when it is missing.
        Dim mFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(mPluginDirPath, FileIO.SearchOption.SearchAllSubDirectories, "*.exe", "*.dll")
        '如果有了文件信息,那么绑定DataGridView数据集
        dsAssembly.AssemblyInfo.Clear()

        For Each mFile As String In mFiles
            ' The row is created here but added only at the end, so a file skipped by any check
            ' leaves no row.
            Dim mAssemblyInfo As ExtendAssembly.AssemblyInfoRow = dsAssembly.AssemblyInfo.NewAssemblyInfoRow
            Dim mAssembly As Assembly = Nothing
            Try
                ' Only BadImageFormatException, raised for files that are not managed assemblies,
                ' is skipped; any other load failure leaves this method.
                mAssembly = System.Reflection.Assembly.LoadFrom(mFile)
            Catch ex As BadImageFormatException
                Continue For '不是托管程序集
            End Try

            ' Both attributes must be present before the trademark text is compared with
            ' cPluginTrademark.
            If Attribute.IsDefined(mAssembly, GetType(AssemblyTrademarkAttribute)) = False Then
                Continue For '没有标识信息
            End If
            If Attribute.IsDefined(mAssembly, GetType(AssemblyProductAttribute)) = False Then
                Continue For
            End If

            Dim mAttrib As Attribute = Attribute.GetCustomAttribute(mAssembly, GetType(AssemblyTrademarkAttribute), True)

            If CType(mAttrib, AssemblyTrademarkAttribute).Trademark <> cPluginTrademark Then
                Continue For
            End If
            '绑定附加信息
            mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(AssemblyProductAttribute), True)
            If Not mAttrib Is Nothing Then
                mAssemblyInfo.AssemblyProduct = CType(mAttrib, AssemblyProductAttribute).Product
            End If
            mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(AssemblyTitleAttribute), True)
            ' A missing title, file version or description gets a fixed placeholder text instead.
            If mAttrib Is Nothing Then mAssemblyInfo.AssemblyTitle = "未知" Else mAssemblyInfo.AssemblyTitle = CType(mAttrib, AssemblyTitleAttribute).Title
            mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(AssemblyFileVersionAttribute), True)
            If mAttrib Is Nothing Then mAssemblyInfo.AssemblyVersion = "未知" Else mAssemblyInfo.AssemblyVersion = CType(mAttrib, AssemblyFileVersionAttribute).Version
            mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(AssemblyDescriptionAttribute), True)
            If mAttrib Is Nothing Then mAssemblyInfo.AssemblyDescription = "未知" Else mAssemblyInfo.AssemblyDescription = CType(mAttrib, AssemblyDescriptionAttribute).Description
            Dim mFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(mFile)
            mAssemblyInfo.AssemblyFile = mFileInfo.FullName
            ' The switch defaults to False when the register has no value for this product;
            ' Boolean.Parse throws on any stored text other than True or False.
            mAssemblyInfo.Used = Boolean.Parse(MyHub.mBase.mLocalRegister.getValue(MyHub.mBase.mLocalRegister.mExtendModuleRegKey, mAssemblyInfo.AssemblyProduct, Boolean.FalseString))
            dsAssembly.AssemblyInfo.AddAssemblyInfoRow(mAssemblyInfo)
            dsAssembly.AssemblyInfo.AcceptChanges()
        Next
    End Sub

    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData
        ' Returning before loading keeps an empty table from overwriting the register.
        If mLoaded = False Then Exit Sub
        '将Assembly列表存储到本地注册表
        For Each mAssemblyInfo As ExtendAssembly.AssemblyInfoRow In dsAssembly.AssemblyInfo
            ' Rows that share one product name write to the same value, so the last such row wins.
            MyHub.mBase.mLocalRegister.setValue(MyHub.mBase.mLocalRegister.mExtendModuleRegKey, mAssemblyInfo.AssemblyProduct, mAssemblyInfo.Used)
        Next
    End Sub

    Private Sub FrmOptionExtend_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Return
        loadData()
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As System.Object, e As System.EventArgs)
        If Me.DesignMode = True Then Return
        If mLoaded = False Then Return
        checkControl(sender, True)
        RaiseEvent changed(sender, EventArgs.Empty)
    End Sub

    Public Property mLoaded As Boolean Implements IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Private Sub DataGridView1_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Only clicks in the selection column count as a change.
        If e.ColumnIndex = ColumnSelect.Index Then
            checkControl(sender, True)
            RaiseEvent changed(sender, EventArgs.Empty)
        End If
    End Sub
End Class
