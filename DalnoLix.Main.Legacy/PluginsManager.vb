' Finds plug-ins and add-ins, starts them and runs them. init rebuilds mPluginList from the marked
' assemblies in the Plugins folder and from the add-in store, and records the outcome in
' mInitResult. loadOuterExtends loads every marked plug-in whose switch is on under mAddInsRegKey,
' creates its entry class and calls initForm on it. Each commander that accepts is stored in
' MyHub.mBase.myOuterExtend. callOuterExtends then calls run on the stored commanders, so it is
' useful only after loadOuterExtends.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.AddIn.Hosting
Imports DalnoLix.HostSide

''' <summary>
''' Finds plug-in assemblies under the Plugins folder, keeps those carrying cPluginTrademark, then
''' creates and starts their entry classes. The program's start creates one and hands it to
''' mBase.mPluginManager; init lists the plug-ins and the add-ins for the add-ins option page.
''' </summary>
Public Class PluginsManager
    ''' <summary>
    ''' The plug-ins in Plugins\ and the add-ins of the add-in store, each with its switch from the
    ''' local register (mAddInsRegKey, by name), as the add-ins option page shows and saves them.
    ''' </summary>
    Public mPluginList As New List(Of PluginManagerItem)
    ''' <summary>
    ''' Holds a do-nothing result until init runs; init replaces it with success or with a result
    ''' built from the exception.
    ''' </summary>
    Public mInitResult As SuccessFailResult = SuccessFailResult.createDoNothing(String.Empty)

    Public Function init() As SuccessFailResult
        Try
            ' Clearing first means calling init again rebuilds the list instead of adding to it.
            mPluginList.Clear()
            Dim mPluginDirPath As String = AppDomain.CurrentDomain.BaseDirectory + "\Plugins"
            ' Unlike loadOuterExtends, a missing Plugins folder is skipped here rather than
            ' created.
            If Directory.Exists(mPluginDirPath) Then
                For Each mFile As String In My.Computer.FileSystem.GetFiles(mPluginDirPath, FileIO.SearchOption.SearchAllSubDirectories, "*.dll", "*.exe")
                    Dim mAssembly As Reflection.Assembly = Nothing
                    Try
                        mAssembly = Reflection.Assembly.LoadFrom(mFile)
                    Catch ex As BadImageFormatException
                        Continue For '不是托管程序集
                    End Try
                    Dim mTrademark = CType(Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyTrademarkAttribute)), Reflection.AssemblyTrademarkAttribute)
                    Dim mProduct = CType(Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyProductAttribute)), Reflection.AssemblyProductAttribute)
                    ' GetCustomAttribute returns Nothing for a missing attribute, so one test
                    ' covers an absent trademark, an absent product and a foreign trademark.
                    If mTrademark Is Nothing OrElse mProduct Is Nothing OrElse mTrademark.Trademark <> cPluginTrademark Then Continue For
                    Dim mDescription = CType(Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyDescriptionAttribute)), Reflection.AssemblyDescriptionAttribute)
                    Dim mCompany = CType(Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyCompanyAttribute)), Reflection.AssemblyCompanyAttribute)
                    ' The version comes from the assembly name rather than the file version, and a
                    ' missing company or description becomes an empty string.
                    addItem(mProduct.Product, If(mCompany Is Nothing, "", mCompany.Company), mAssembly.GetName.Version.ToString, If(mDescription Is Nothing, "", mDescription.Description), mFile)
                Next
            End If
            Dim mPipeRoot As String = System.Windows.Forms.Application.StartupPath & "\" & My.Settings.addInPipeRoot
            Dim mAddInDir As String = System.Windows.Forms.Application.StartupPath & "\" & My.Settings.addInDirectory
            ' Add-ins are searched only when both the pipeline root and the add-in folder from the
            ' settings exist under the startup path.
            If Directory.Exists(mPipeRoot) AndAlso Directory.Exists(mAddInDir) Then
                ' Each token found for the IAddInMainHostView host view becomes a list item, with
                ' AddInFullName in the file path field.
                For Each mToken As AddInToken In AddInStore.FindAddIns(GetType(IAddInMainHostView), mPipeRoot, New String() {mAddInDir})
                    addItem(mToken.Name, mToken.Publisher, mToken.Version, mToken.Description, mToken.AddInFullName)
                Next
            End If
            mInitResult = SuccessFailResult.mSuccess
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "PluginsManager.init")
            mInitResult = SuccessFailResult.createResultByException(ex)
        End Try
        Return mInitResult
    End Function

    Private Sub addItem(pName As String, pPublisher As String, pVersion As String, pDescription As String, pFilePath As String)
        ' Names are unique, so the first item wins; plug-ins are added before add-ins, so a
        ' plug-in and an add-in both named Foo leave only the plug-in.
        If mPluginList.Exists(Function(p) p.mName = pName) Then Return
        Dim mUsed As Boolean = False
        ' If the register value cannot be parsed, TryParse leaves mUsed False, so the item shows
        ' as off.
        Boolean.TryParse(Convert.ToString(MyHub.mBase.mLocalRegister.getValue(MyHub.mBase.mLocalRegister.mAddInsRegKey, pName, Boolean.FalseString)), mUsed)
        mPluginList.Add(New PluginManagerItem With {.mName = pName, .mPublisher = pPublisher, .mVersion = pVersion, .mDescription = pDescription, .mFilePath = pFilePath, .mEnable = mUsed})
    End Sub

    ''' <summary>
    ''' 标识PCMax功能组件
    ''' </summary>
    ''' <remarks></remarks>
    Public Const cPluginTrademark As String = "DalnoLix.Plugin"
    ''' <summary>
    ''' 扩展模块入口名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const cPluginIndex As String = "PluginMain"
    Public Sub loadOuterExtends()
        Dim mPluginDirPath As String = AppDomain.CurrentDomain.BaseDirectory + "\Plugins"
        If Directory.Exists(mPluginDirPath) = False Then
            ' Creating the folder keeps GetFiles from throwing when no plug-in has been installed
            ' yet.
            Directory.CreateDirectory(mPluginDirPath)
        End If
        Dim mFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(mPluginDirPath, FileIO.SearchOption.SearchAllSubDirectories, "*.dll", "*.exe")
        For Each mFile As String In mFiles
            Dim mFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(mFile)

            Dim mAssembly As Reflection.Assembly = Nothing
            Try
                mAssembly = Reflection.Assembly.LoadFrom(mFile)
            Catch ex As BadImageFormatException
                Continue For '不是托管程序集
            End Try
            If Attribute.IsDefined(mAssembly, GetType(Reflection.AssemblyProductAttribute)) Then '包括扩展模块名称
                Dim mAttrib As Attribute = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyProductAttribute), True)
                If mAssembly.IsDefined(GetType(Reflection.AssemblyTrademarkAttribute), True) Then '包括厂商信息
                    mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyTrademarkAttribute))
                    Dim mTrademark As String = CType(mAttrib, Reflection.AssemblyTrademarkAttribute).Trademark
                    ' Only assemblies that have both a product and this exact trademark go on to
                    ' loading.
                    If mTrademark = cPluginTrademark Then '确认为功能组件
                        mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyProductAttribute), True)
                        Dim mAssemblyProduct As Reflection.AssemblyProductAttribute = CType(mAttrib, Reflection.AssemblyProductAttribute)
                        If mAssemblyProduct Is Nothing Then
                            'Trademark没有写到Product里??
                            Continue For
                        End If
                        '确定入口点
                        Dim mIndex As String = cPluginIndex
                        If mAssembly.IsDefined(GetType(Reflection.AssemblyConfigurationAttribute), True) Then
                            mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyConfigurationAttribute), True)
                            ' AssemblyConfiguration, when present, replaces the default entry
                            ' class name. For example, product Foo with no configuration gives
                            ' Foo.PluginMain, while configuration Start gives Foo.Start.
                            mIndex = CType(mAttrib, Reflection.AssemblyConfigurationAttribute).Configuration
                        End If
                        '检查是否弃用的扩展模块
                        Dim mProductName As String = CType(mAssemblyProduct, Reflection.AssemblyProductAttribute).Product
                        Try
                            ' The switch is read from mAddInsRegKey, keyed by product name, with a
                            ' default of False, so a plug-in never switched on is skipped.
                            Dim mUsed As Boolean = Boolean.Parse(MyHub.mBase.mLocalRegister.getValue(MyHub.mBase.mLocalRegister.mAddInsRegKey, _
                                                                                                    CType(mAssemblyProduct, Reflection.AssemblyProductAttribute).Product, _
                                                                                                    Boolean.FalseString))
                            If mUsed = False Then Continue For '扩展模块已被弃用
                        Catch ex As Exception
                            ' A stored value that is not True or False is logged, and that plug-in
                            ' is skipped.
                            MyHub.mBase.mDebugLog.writerError(MyHub.mMainForm, ex)
                            Continue For
                        End Try
                        '载入成功
                        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyLoadExtendModule, "导入扩展模块" & CType(mAssemblyProduct, Reflection.AssemblyProductAttribute).Product)

                        Try
                            Dim mNewAssempy As Reflection.Assembly = Reflection.Assembly.LoadFrom(mFile)
                            ' The lookup ignores case and returns Nothing instead of throwing, so
                            ' a missing entry class just skips the file.
                            Dim mCommanderType As Type = mNewAssempy.GetType(mProductName + "." + mIndex, False, True)
                            If mCommanderType Is Nothing Then Continue For

                            ' CreateInstance needs a constructor without parameters, and any
                            ' exception from here on is rethrown below.
                            Dim mCommander As Object = Activator.CreateInstance(mCommanderType)
                            Dim mNewCommander As IPluginCommander = TryCast(mCommander, IPluginCommander)

                            ' Entry classes that do not implement IPluginCommander are skipped.
                            If mNewCommander Is Nothing Then Continue For

                            ' Only a handleOK result from initForm registers the commander, keyed by
                            ' getExtendName.
                            Dim mResult As Lorvinix.ShareModule.HandleResult(Of String) = mNewCommander.initForm(MyHub.mMainForm)
                            If mResult.mResult = Lorvinix.ShareModule.EMHandleResult.handleOK Then
                                MyHub.mBase.myOuterExtend.Add(mNewCommander.getExtendName, mNewCommander)
                            End If
                        Catch ex As Exception
                            ' Rethrowing ends the loop, so no files after this one are loaded.
                            Throw ex
                        End Try
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Call this after loadOuterExtends; commanders run in the order myOuterExtend yields them, and
    ''' an exception from run stops the ones after it.
    ''' </summary>
    Public Sub callOuterExtends()
        For Each mCommander As IPluginCommander In MyHub.mBase.myOuterExtend.Values
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyLoadExtendModule, _
                                                  "初始化扩展模块" & mCommander.getExtendName)
            mCommander.run()
        Next
    End Sub
End Class
