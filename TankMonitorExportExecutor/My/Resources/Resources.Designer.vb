Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("TankMonitorExportExecutor.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property rBuiltinOutputRunning() As String
            Get
                Return ResourceManager.GetString("rBuiltinOutputRunning", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rCannotEmptyObjectFmt2() As String
            Get
                Return ResourceManager.GetString("rCannotEmptyObjectFmt2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rCommRecovery() As String
            Get
                Return ResourceManager.GetString("rCommRecovery", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmDisableDBOutput() As String
            Get
                Return ResourceManager.GetString("rConfirmDisableDBOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmDisableModbusOutput() As String
            Get
                Return ResourceManager.GetString("rConfirmDisableModbusOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmDisableOPCOutput() As String
            Get
                Return ResourceManager.GetString("rConfirmDisableOPCOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmEnableDBOutput() As String
            Get
                Return ResourceManager.GetString("rConfirmEnableDBOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmEnableModbusOutput() As String
            Get
                Return ResourceManager.GetString("rConfirmEnableModbusOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmEnableOPCOutput() As String
            Get
                Return ResourceManager.GetString("rConfirmEnableOPCOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rConfirmExitProgram() As String
            Get
                Return ResourceManager.GetString("rConfirmExitProgram", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rDisableDBOutput() As String
            Get
                Return ResourceManager.GetString("rDisableDBOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rDisableModbusOutput() As String
            Get
                Return ResourceManager.GetString("rDisableModbusOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rDisableOPCOutput() As String
            Get
                Return ResourceManager.GetString("rDisableOPCOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rDisplayInterface() As String
            Get
                Return ResourceManager.GetString("rDisplayInterface", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rEnableDBOutput() As String
            Get
                Return ResourceManager.GetString("rEnableDBOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rEnableModbusOutput() As String
            Get
                Return ResourceManager.GetString("rEnableModbusOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rEnableOPCOutput() As String
            Get
                Return ResourceManager.GetString("rEnableOPCOutput", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rErrInitTankMonitor() As String
            Get
                Return ResourceManager.GetString("rErrInitTankMonitor", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rErrReadMultiLangConfig() As String
            Get
                Return ResourceManager.GetString("rErrReadMultiLangConfig", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rExitOutputModule() As String
            Get
                Return ResourceManager.GetString("rExitOutputModule", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rFailedDBOutputRestart() As String
            Get
                Return ResourceManager.GetString("rFailedDBOutputRestart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rFailedModbusOutputRestart() As String
            Get
                Return ResourceManager.GetString("rFailedModbusOutputRestart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rFailedOPCOutputRestart() As String
            Get
                Return ResourceManager.GetString("rFailedOPCOutputRestart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rHideInterface() As String
            Get
                Return ResourceManager.GetString("rHideInterface", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rIndependentOuputStart() As String
            Get
                Return ResourceManager.GetString("rIndependentOuputStart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rIndependentOutputCannotRun() As String
            Get
                Return ResourceManager.GetString("rIndependentOutputCannotRun", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rIndependentOutputCannotStart() As String
            Get
                Return ResourceManager.GetString("rIndependentOutputCannotStart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rInfoExitOutputModule() As String
            Get
                Return ResourceManager.GetString("rInfoExitOutputModule", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rInfoOpcStart() As String
            Get
                Return ResourceManager.GetString("rInfoOpcStart", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNeedSystemConfigured() As String
            Get
                Return ResourceManager.GetString("rNeedSystemConfigured", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNoRequestData() As String
            Get
                Return ResourceManager.GetString("rNoRequestData", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rNotLogin() As String
            Get
                Return ResourceManager.GetString("rNotLogin", resourceCulture)
            End Get
        End Property
        
    End Module
End Namespace
