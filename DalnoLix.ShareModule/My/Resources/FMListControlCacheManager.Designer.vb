Namespace My.Resources
'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"), _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
Friend Class FMListControlCacheManager

    Private Shared resourceMan As Global.System.Resources.ResourceManager

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Friend Sub New()
    End Sub

    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalnoLix.ShareModule.FMListControlCacheManager", GetType(FMListControlCacheManager).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property

    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set(ByVal value As Global.System.Globalization.CultureInfo)
            resourceCulture = value
        End Set
    End Property

    Friend Shared ReadOnly Property DteoperateTimeDataGridViewTextBoxColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("DteoperateTimeDataGridViewTextBoxColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IntIDDataGridViewTextBoxColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("IntIDDataGridViewTextBoxColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IntIDDataGridViewTextBoxColumn_Visible() As Boolean
        Get
            Return CBool(ResourceManager.GetObject("IntIDDataGridViewTextBoxColumn.Visible", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property IntOperatorIDDataGridViewTextBoxColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("IntOperatorIDDataGridViewTextBoxColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IntOperatorIDDataGridViewTextBoxColumn_Visible() As Boolean
        Get
            Return CBool(ResourceManager.GetObject("IntOperatorIDDataGridViewTextBoxColumn.Visible", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property IntTypeDataGridViewTextBoxColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("IntTypeDataGridViewTextBoxColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property IntTypeDataGridViewTextBoxColumn_Visible() As Boolean
        Get
            Return CBool(ResourceManager.GetObject("IntTypeDataGridViewTextBoxColumn.Visible", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property RibbonBar1_Dock() As System.Windows.Forms.DockStyle
        Get
            Return CType(ResourceManager.GetObject("RibbonBar1.Dock", resourceCulture), System.Windows.Forms.DockStyle)
        End Get
    End Property

    Friend Shared ReadOnly Property RibbonBar1_Location() As System.Drawing.Point
        Get
            Dim obj As Object = ResourceManager.GetObject("RibbonBar1.Location", resourceCulture)
            Return CType(obj, System.Drawing.Point)
        End Get
    End Property

    Friend Shared ReadOnly Property RibbonBar1_Size() As System.Drawing.Size
        Get
            Dim obj As Object = ResourceManager.GetObject("RibbonBar1.Size", resourceCulture)
            Return CType(obj, System.Drawing.Size)
        End Get
    End Property

    Friend Shared ReadOnly Property RibbonBar1_TabIndex() As Integer
        Get
            Return CInt(ResourceManager.GetObject("RibbonBar1.TabIndex", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property RibbonBar1_Text() As String
        Get
            Return ResourceManager.GetString("RibbonBar1.Text", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsBeforeSave() As String
        Get
            Return ResourceManager.GetString("rsBeforeSave", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsCannotRepeat() As String
        Get
            Return ResourceManager.GetString("rsCannotRepeat", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsDeleConfirm() As String
        Get
            Return ResourceManager.GetString("rsDeleConfirm", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsDeleConfirmTitle() As String
        Get
            Return ResourceManager.GetString("rsDeleConfirmTitle", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsDeleLog() As String
        Get
            Return ResourceManager.GetString("rsDeleLog", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsModifyLog() As String
        Get
            Return ResourceManager.GetString("rsModifyLog", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsSaveFail() As String
        Get
            Return ResourceManager.GetString("rsSaveFail", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsSaveReady() As String
        Get
            Return ResourceManager.GetString("rsSaveReady", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property rsSaveSuccess() As String
        Get
            Return ResourceManager.GetString("rsSaveSuccess", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StrClassDataGridViewTextBoxColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("StrClassDataGridViewTextBoxColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StrClassDataGridViewTextBoxColumn_Visible() As Boolean
        Get
            Return CBool(ResourceManager.GetObject("StrClassDataGridViewTextBoxColumn.Visible", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property StrNameDataGridViewTextBoxColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("StrNameDataGridViewTextBoxColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property StrNameDataGridViewTextBoxColumn_Visible() As Boolean
        Get
            Return CBool(ResourceManager.GetObject("StrNameDataGridViewTextBoxColumn.Visible", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property xBindingSource_TrayLocation() As System.Drawing.Point
        Get
            Dim obj As Object = ResourceManager.GetObject("xBindingSource.TrayLocation", resourceCulture)
            Return CType(obj, System.Drawing.Point)
        End Get
    End Property

    Friend Shared ReadOnly Property xClose_Text() As String
        Get
            Return ResourceManager.GetString("xClose.Text", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property xDataGridView_Dock() As System.Windows.Forms.DockStyle
        Get
            Return CType(ResourceManager.GetObject("xDataGridView.Dock", resourceCulture), System.Windows.Forms.DockStyle)
        End Get
    End Property

    Friend Shared ReadOnly Property xDataGridView_Location() As System.Drawing.Point
        Get
            Dim obj As Object = ResourceManager.GetObject("xDataGridView.Location", resourceCulture)
            Return CType(obj, System.Drawing.Point)
        End Get
    End Property

    Friend Shared ReadOnly Property xDataGridView_Size() As System.Drawing.Size
        Get
            Dim obj As Object = ResourceManager.GetObject("xDataGridView.Size", resourceCulture)
            Return CType(obj, System.Drawing.Size)
        End Get
    End Property

    Friend Shared ReadOnly Property xDataGridView_TabIndex() As Integer
        Get
            Return CInt(ResourceManager.GetObject("xDataGridView.TabIndex", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property xDelete_Tag() As String
        Get
            Return ResourceManager.GetString("xDelete.Tag", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property xDelete_Text() As String
        Get
            Return ResourceManager.GetString("xDelete.Text", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property xSave_Text() As String
        Get
            Return ResourceManager.GetString("xSave.Text", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusBar_Dock() As System.Windows.Forms.DockStyle
        Get
            Return CType(ResourceManager.GetObject("xStatusBar.Dock", resourceCulture), System.Windows.Forms.DockStyle)
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusBar_Font() As System.Drawing.Font
        Get
            Return CType(ResourceManager.GetObject("xStatusBar.Font", resourceCulture), System.Drawing.Font)
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusBar_Location() As System.Drawing.Point
        Get
            Dim obj As Object = ResourceManager.GetObject("xStatusBar.Location", resourceCulture)
            Return CType(obj, System.Drawing.Point)
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusBar_Size() As System.Drawing.Size
        Get
            Dim obj As Object = ResourceManager.GetObject("xStatusBar.Size", resourceCulture)
            Return CType(obj, System.Drawing.Size)
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusBar_TabIndex() As Integer
        Get
            Return CInt(ResourceManager.GetObject("xStatusBar.TabIndex", resourceCulture))
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusBar_Text() As String
        Get
            Return ResourceManager.GetString("xStatusBar.Text", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property xStatusColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("xStatusColumn.HeaderText", resourceCulture)
        End Get
    End Property

    Friend Shared ReadOnly Property xValueColumn_HeaderText() As String
        Get
            Return ResourceManager.GetString("xValueColumn.HeaderText", resourceCulture)
        End Get
    End Property
End Class
End Namespace
