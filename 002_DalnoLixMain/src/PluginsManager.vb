Imports System.Collections.ObjectModel
Imports System.IO

''' <summary>
''' Finds plug-in assemblies under the Plugins folder, keeps those carrying cPluginTrademark, then
''' creates and starts their entry classes.
''' </summary>
Module PluginsManager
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
    ''' <summary>
    ''' A file qualifies only if its AssemblyTrademark equals cPluginTrademark and it has an
    ''' AssemblyProduct; the product name is both the settings key and the namespace of the entry
    ''' type.
    ''' </summary>
    Friend Sub loadOuterExtends()
        Dim mPluginDirPath As String = AppDomain.CurrentDomain.BaseDirectory + "\Plugins"
        ' The folder is created here so the settings page can list it later.
        If Directory.Exists(mPluginDirPath) = False Then
            Directory.CreateDirectory(mPluginDirPath)
        End If
        ' Both .dll and .exe files are scanned, including subfolders.
        Dim mFiles As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(mPluginDirPath, FileIO.SearchOption.SearchAllSubDirectories, "*.dll", "*.exe")
        For Each mFile As String In mFiles
            Dim mFileInfo As FileInfo = My.Computer.FileSystem.GetFileInfo(mFile)

            Dim mAssembly As Reflection.Assembly = Reflection.Assembly.LoadFrom(mFile)
            If Attribute.IsDefined(mAssembly, GetType(Reflection.AssemblyProductAttribute)) Then '包括扩展模块名称
                Dim mAttrib As Attribute = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyProductAttribute), True)
                If mAssembly.IsDefined(GetType(Reflection.AssemblyTrademarkAttribute), True) Then '包括厂商信息
                    mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyTrademarkAttribute))
                    Dim mTrademark As String = CType(mAttrib, Reflection.AssemblyTrademarkAttribute).Trademark
                    If mTrademark = cPluginTrademark Then '确认为功能组件
                        mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyProductAttribute), True)
                        Dim mAssemblyProduct As Reflection.AssemblyProductAttribute = CType(mAttrib, Reflection.AssemblyProductAttribute)
                        If mAssemblyProduct Is Nothing Then
                            'Trademark没有写到Product里??
                            Continue For
                        End If
                        '确定入口点
                        Dim mIndex As String = cPluginIndex
                        ' AssemblyConfiguration, when present, replaces the entry class name;
                        ' product "Foo" without it gives type "Foo.PluginMain".
                        If mAssembly.IsDefined(GetType(Reflection.AssemblyConfigurationAttribute), True) Then
                            mAttrib = Attribute.GetCustomAttribute(mAssembly, GetType(Reflection.AssemblyConfigurationAttribute), True)
                            mIndex = CType(mAttrib, Reflection.AssemblyConfigurationAttribute).Configuration
                        End If
                        '检查是否弃用的扩展模块
                        Dim mProductName As String = CType(mAssemblyProduct, Reflection.AssemblyProductAttribute).Product
                        Try
                            ' A module with no saved setting defaults to False, so it stays off
                            ' until switched on in the settings page; an unparsable value is
                            ' logged and the module skipped.
                            Dim mUsed As Boolean = Boolean.Parse(MyHub.mBase.mLocalRegister.getValue(MyHub.mBase.mLocalRegister.mExtendModuleRegKey, _
                                                                                                    CType(mAssemblyProduct, Reflection.AssemblyProductAttribute).Product, _
                                                                                                    Boolean.FalseString))
                            If mUsed = False Then Continue For '扩展模块已被弃用
                        Catch ex As Exception
                            MyHub.mBase.mDebugLog.writerError(MyHub.mMainForm, ex)
                            Continue For
                        End Try
                        '载入成功
                        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyLoadExtendModule, "导入扩展模块" & CType(mAssemblyProduct, Reflection.AssemblyProductAttribute).Product)

                        Try
                            Dim mNewAssempy As Reflection.Assembly = Reflection.Assembly.LoadFrom(mFile)
                            ' The type name is matched ignoring case, and a missing type gives
                            ' Nothing instead of an exception.
                            Dim mCommanderType As Type = mNewAssempy.GetType(mProductName + "." + mIndex, False, True)
                            If mCommanderType Is Nothing Then Continue For

                            ' The entry class needs a public parameterless constructor.
                            Dim mCommander As Object = Activator.CreateInstance(mCommanderType)
                            Dim mNewCommander As IPluginCommander = TryCast(mCommander, IPluginCommander)

                            If mNewCommander Is Nothing Then Continue For

                            ' Only a Good result from initForm registers the commander, keyed by
                            ' getExtendName.
                            Dim mResult As Lorvinix.ShareModel.HandleResult(Of String) = mNewCommander.initForm(MyHub.mMainForm)
                            If mResult.mResult = Lorvinix.ShareModel.EMHandleResult.Good Then
                                MyHub.mBase.myOuterExtend.Add(mNewCommander.getExtendName, mNewCommander)
                            End If
                        Catch ex As Exception
                            ' Any error while loading or initialising a module leaves this method,
                            ' so later files are not processed.
                            Throw ex
                        End Try
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs only the commanders registered by loadOuterExtends, so it must be called after it.
    ''' </summary>
    Friend Sub callOuterExtends()
        For Each mCommander As IPluginCommander In MyHub.mBase.myOuterExtend.Values
            MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyLoadExtendModule, _
                                                  "初始化扩展模块" & mCommander.getExtendName)
            mCommander.run()
        Next
    End Sub
End Module
