' Builds a JSON description of the ribbon bars and status-bar labels laid out on this form in the
' designer. getMainFormPartDefine reads the controls inside xMergeContainer1 and Bar1 and copies
' their display properties into one UICreateDefine. It then serializes that object with Json.NET.
' The controls are created by InitializeComponent in the constructor, so the form must be
' constructed before the method is called.
Imports DevComponents.DotNetBar
Imports Newtonsoft.Json
Imports DalnoLix.ShareModuleV201

''' <summary>
''' 插件的主窗体
''' </summary>
Public Class FMAddInMain
    Inherits DevComponents.DotNetBar.Office2007Form
    ''' <summary>
    ''' 获取主窗体布局定义
    ''' </summary>
    ''' <remarks>根据窗体上的RibbonBarMergeContainer获取主窗体</remarks>
    Public Function getMainFormPartDefine() As String
        ' The key is the add-in's own assembly name, which the host keys add-ins by (in the host's
        ' AppDomain My.Application is the host program).
        Dim xUICreateDefine As New UICreateDefine With {.mKeyName = GetType(FMAddInMain).Assembly.GetName().Name}
        ' RibbonPanel
        Dim mRibbonTabDefine As RibbonTabDefine
        ' With no merge tab name, bars go into the definition's mDefaultRibbonTab, and the group
        ' and position settings are not copied.
        If String.IsNullOrEmpty(xMergeContainer1.MergeIntoRibbonTabItemName) Then
            mRibbonTabDefine = xUICreateDefine.mDefaultRibbonTab
        Else
            mRibbonTabDefine = xUICreateDefine.addNewRibbonTab(xMergeContainer1.MergeIntoRibbonTabItemName, xMergeContainer1.RibbonTabText)
            mRibbonTabDefine.mGroup = xMergeContainer1.MergeRibbonGroupName
            mRibbonTabDefine.mPosition = xMergeContainer1.MergeRibbonTabItemIndex
        End If
        With mRibbonTabDefine
            For Each xControl As System.Windows.Forms.Control In xMergeContainer1.Controls
                ' Only RibbonBar children are exported, and within each bar only ButtonItem
                ' entries, so any other control or item type is dropped.
                If TypeOf xControl Is RibbonBar Then
                    Dim xRibbonBarDefine As New RibbonBarDefine(xControl.Name)
                    With CType(xControl, RibbonBar)
                        xRibbonBarDefine.mTitleVisible = .TitleVisible
                        xRibbonBarDefine.mText = .Text
                        For Each xBaseItem As BaseItem In .Items
                            If TypeOf xBaseItem Is ButtonItem Then
                                With CType(xBaseItem, ButtonItem)
                                    Dim xControlDefine As New ControlDefine(.Name, .Text)
                                    xControlDefine.mImagePosition = .ImagePosition
                                    xControlDefine.mSymbol = .Symbol
                                    xControlDefine.mSymbolSize = .SymbolSize
                                    ' CStr turns a Nothing Tag into Nothing, but a Tag that cannot
                                    ' be converted to a string throws InvalidCastException.
                                    xControlDefine.mTag = CStr(.Tag)
                                    xRibbonBarDefine.mBaseItem.Add(xControlDefine)
                                End With
                            End If
                        Next
                    End With
                    .mRibbonBar.Add(xRibbonBarDefine)
                End If
            Next
        End With

        With xUICreateDefine.mStatusBar
            ' Only LabelItem entries of Bar1 are exported, and each passes the literal "LabelItem"
            ' as the first constructor argument.
            For Each xBaseItem As BaseItem In Bar1.Items
                If TypeOf xBaseItem Is LabelItem Then
                    Dim xLabelItem As LabelItem = CType(xBaseItem, LabelItem)
                    Dim xControlDefine As New ControlDefine("LabelItem", xLabelItem.Name, xLabelItem.Text)
                    xControlDefine.mBackColor = xLabelItem.BackColor
                    xControlDefine.mForeColor = xLabelItem.ForeColor
                    xControlDefine.mImagePosition = xLabelItem.ImagePosition
                    .mBaseItem.Add(xControlDefine)
                End If
            Next
        End With

        ' The JSON shape follows UICreateDefine's public members under Json.NET's default
        ' settings.
        Return JsonConvert.SerializeObject(xUICreateDefine)
    End Function

    Public Sub New()
        ' The scheme is set before InitializeComponent, so it is already in place when the
        ' designer code builds the controls.
        Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
End Class
